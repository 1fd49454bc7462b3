''' <summary>
''' Shows the input file path from InpFile1, prefixing datapath unless the name is already absolute;
''' the button clears InpFile1 and closes.
''' </summary>
Friend Class frmInputFileInfo
    Inherits System.Windows.Forms.Form
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        InpFile1 = ""
        Me.Close()
    End Sub
    Private Sub frmInputFileInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If InpFile1 = "" Then
            Label2.Text = InpFile1
        ElseIf Mid(InpFile1, 2, 1) = ":" Or Mid(InpFile1, 2, 1) = "\" Or Mid(InpFile1, 1, 1) = "/" Then
            Label2.Text = InpFile1
        ElseIf Mid(datapath, Len(datapath), 1) = "\" Then
            Label2.Text = datapath & InpFile1
        Else
            Label2.Text = datapath & "\" & InpFile1
        End If
    End Sub
End Class
