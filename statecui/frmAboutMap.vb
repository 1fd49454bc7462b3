Option Strict Off
Option Explicit On
''' <summary>
''' Explains the map and the marks of the two lists in the main window (Help > About Map
''' Features).
''' </summary>
Friend Class frmAboutMap

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The marks are those openscen gives the list entries; the layers and colours are those
        ' initfm.mapload draws.
        Label1.Text = "The map shows the scenario's layers: state boundary (light gray), division boundaries (white), rivers (blue), structures (black) and climate stations (green). " & _
            "Drag with the left mouse button to zoom; click with another button to identify the feature under the pointer in the active list. " & _
            "'Reset Map' shows the full extent; a list entry you select is marked in red."
        Label2.Text = "Entries marked with a '+' symbol:"
        Label3.Text = "In data, on map. The climate station or structure is in the scenario's data file and was found in the map's shape file."
        Label4.Text = "Entries marked with a '-' symbol:"
        Label5.Text = "In data, not on map. The climate station or structure is in the scenario's data file but not in the shape file, so it cannot be shown on the map."
        Label6.Text = "Entries marked with a '*' symbol:"
        Label7.Text = "Not in data, on map. The feature is in the shape file but not in the scenario's data file; the list shows the ID and name from the shape file."
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
