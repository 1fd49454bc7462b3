Option Strict Off
Option Explicit On
''' <summary>
''' Shows the output file named by InpFile1 (the model log, from frmFortranLog) with its full path,
''' size and time of last change; the output counterpart of frmInputFileInfo.
''' </summary>
Friend Class frmOutputFileInfo
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        InpFile1 = ""
        Me.Close()
    End Sub
    Private Sub frmOutputFileInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The name is completed against datapath by the same rule as frmInputFileInfo.
        If InpFile1 = "" Then
            Label2.Text = InpFile1
        ElseIf Mid(InpFile1, 2, 1) = ":" Or Mid(InpFile1, 2, 1) = "\" Or Mid(InpFile1, 1, 1) = "/" Then
            Label2.Text = InpFile1
        ElseIf Mid(datapath, Len(datapath), 1) = "\" Then
            Label2.Text = datapath & InpFile1
        Else
            Label2.Text = datapath & "\" & InpFile1
        End If
        If Label2.Text <> "" AndAlso My.Computer.FileSystem.FileExists(Label2.Text) Then
            With My.Computer.FileSystem.GetFileInfo(Label2.Text)
                Label3.Text = "Size: " & Format(.Length, "#,##0") & " bytes     Last modified: " & .LastWriteTime.ToString
            End With
        Else
            Label3.Text = "The file does not exist."
        End If
    End Sub
End Class
