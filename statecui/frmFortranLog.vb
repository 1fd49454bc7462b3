' Reads a log file into Text1 when the form loads, taking its name from the shared logfile and
' locating it through datapath. An ilogsw of 1 marks a failed run and changes the main form's
' status label. The menu lets the user close or print the form, or open frmOutputFileInfo, which
' is given the same log name through InpFile1.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmFortranLog
	Inherits System.Windows.Forms.Form

    Private Sub frmFortranLog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Any ilogsw value other than 1 leaves the label as it was.
        If ilogsw = 1 Then
            initfm.Label6.Text = "Unsuccessful Simulation"
        End If

        ' A second character of ":" or a first of "/" marks a full path, which is used as is; otherwise
        ' the name is joined to datapath, adding a backslash only when datapath lacks one.
        If Mid(logfile, 2, 1) = ":" Or Mid(logfile, 1, 1) = "/" Then
            FileOpen(2, logfile, OpenMode.Input)
        ElseIf Mid(datapath, Len(datapath), 1) = "\" Then
            FileOpen(2, datapath & logfile, OpenMode.Input)
        Else
            FileOpen(2, datapath & "\" & logfile, OpenMode.Input)
        End If

        Dim lineItem As String
        ' Each line is appended after a CR/LF, so the text starts with a blank line.
        Do Until EOF(2)
            lineItem = LineInput(2)
            Text1.Text = Text1.Text & vbCrLf & lineItem

        Loop
        FileClose(2)

    End Sub


    Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Sub mnuOutputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOutputFileInfo.Click

        If ilogsw = 1 Then
            MsgBox("The StateCU program did not successfully complete its simulation.  Please see log file below.")
        End If

        InpFile1 = logfile

        frmOutputFileInfo.Show()

    End Sub

    Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click

        PrintForm1.Print()

    End Sub
End Class
