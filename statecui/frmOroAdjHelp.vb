Option Strict Off
Option Explicit On
''' <summary>
''' Help on the orographic adjustments of frmClimWts (Help > Orographic Adjustments). The text follows
''' that form's labels, defaults and validation ranges.
''' </summary>
Friend Class frmOroAdjHelp

    ''' <summary>
    ''' Fills the help box each time the form loads; no state is read or kept, so every opening
    ''' shows the same text.
    ''' </summary>
    Private Sub frmOroAdjHelp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The help is one literal string joined with line breaks, and each vbCrLf pair leaves a
        ' blank line between sections. The defaults and ranges it quotes (3.6, 1.0, -10.0 to 10.0,
        ' 0.0 to 10.0) are fixed text, so any change to them in frmClimWts has to be copied here
        ' by hand.
        txtHelp.Text = _
            "Orographic adjustments correct the data of a weighted climate station for the difference in elevation between the station and the structure (field location) it is assigned to. " & _
            "Each of the up to five weighted stations has its own adjustments. They can be turned on only when both the structure elevation and the station elevation are known (not blank and not -999); otherwise the On / Off box stays disabled." & vbCrLf & vbCrLf & _
            "Turning the On / Off box on fills in the standard values, which can then be edited:" & vbCrLf & vbCrLf & _
            "Temperature Adj. (deg F / 1000')" & vbCrLf & _
            "The temperature decrease, in degrees F, per 1000 feet of elevation increase from the station to the structure. The station temperatures are lowered by this amount for each 1000 feet the structure lies above the station (and raised where it lies below). " & _
            "Use 0.0 for no adjustment and 3.6 for the standard adjustment. Valid values are -10.0 to 10.0." & vbCrLf & vbCrLf & _
            "Precipitation factor (fraction)" & vbCrLf & _
            "The station precipitation values are multiplied by this factor. Use 1.0 for no adjustment. Valid values are 0.0 to 10.0." & vbCrLf & vbCrLf & _
            "If the box is on and only one of the two values is entered, the other is saved as no adjustment (0.00 for temperature, 1.00 for precipitation). " & _
            "If the box is off, or both values are blank, no adjustment is saved for that station." & vbCrLf & vbCrLf & _
            "The station weights themselves are fractions between 0 and 1; the temperature column and the precipitation column should each sum to 1."
        ' Moves the caret back to the start of the text, so the box opens at the first line.
        txtHelp.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' OK only closes the form; nothing is saved or passed back to the caller.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
