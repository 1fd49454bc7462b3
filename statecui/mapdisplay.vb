Option Strict Off
Option Explicit On
''' <summary>
''' Map layers dialog of the main window ("Show Map Layers"): lists the layers mapload put on
''' initfm.Map1 and turns each one on or off.
''' </summary>
Friend Class mapdisplay
    ''' <summary>
    ''' Index in initfm.Map1.Layers of each list entry.
    ''' </summary>
    Dim LayerIndex As New List(Of Integer)
    Dim filling As Boolean

    ''' <summary>
    ''' mapload adds the layers in this order, each only when its name is set and only when isel is
    ''' 1. Every Layers.Add puts the new layer at index 0, so the k-th layer added (from 0) of n
    ''' sits at index n - 1 - k.
    ''' </summary>
    Private Sub mapdisplay_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim names() As String = {"State boundary", "Division boundaries", "Rivers", "Structures", "Climate stations"}
        Dim files() As String = {stategis, divgis, hydrogis, strucgis, climgis}
        Dim i, k, n As Integer

        filling = True
        lstLayers.Items.Clear()
        LayerIndex.Clear()
        If isel = 1 Then
            For i = 0 To 4
                If files(i) <> "" Then n = n + 1
            Next i
            For i = 0 To 4
                If files(i) <> "" Then
                    LayerIndex.Add(n - 1 - k)
                    lstLayers.Items.Add(names(i) & "  (" & files(i) & ")", CBool(initfm.Map1.Layers(n - 1 - k).Visible))
                    k = k + 1
                End If
            Next i
        End If
        Label1.Text = IIf(LayerIndex.Count = 0, "No map layers are loaded.", "Check the layers to show on the map:")
        filling = False
    End Sub

    Private Sub lstLayers_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles lstLayers.ItemCheck
        If filling Then Exit Sub
        initfm.Map1.Layers(LayerIndex(eventArgs.Index)).Visible = (eventArgs.NewValue = System.Windows.Forms.CheckState.Checked)
        initfm.Map1.Refresh()
    End Sub

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
