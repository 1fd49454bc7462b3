Option Strict Off
Option Explicit On
''' <summary>
''' Shows the output file named by InpFile1 (the model log, from frmFortranLog) with its full path;
''' the output counterpart of frmInputFileInfo.
''' </summary>
Friend Class frmOutputFileInfo
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        InpFile1 = ""
        Me.Close()
    End Sub
    Private Sub frmOutputFileInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim fileName As String = InpFile1
        If fileName <> "" Then CompleteStateCUFileName(fileName)
        Label2.Text = fileName
    End Sub
End Class
