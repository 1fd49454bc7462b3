Option Strict Off
Option Explicit On
Partial Friend Class Newcrop

    ''' <summary>
    ''' Reads the crop characteristics file into UserData and its edit copy userdatn, in the column
    ''' order SaveCCHfile writes back: the name in columns 1-31, the crop number at 32-37, then
    ''' fields 1-11 in 6-column slots from 38, the AWC slot at 104-109 (SaveCCHfile writes a fixed
    ''' 0.0 there), and fields 12-16 from 110. Lines starting with "#" and blank lines are skipped.
    ''' </summary>
    Private Sub Newcrop_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim inline As String
        Dim k As Short
        Dim fnum As Integer = FreeFile()

        ok_to_validate = False
        List1.Items.Clear()
        i9 = 0
        If cchfile = "" OrElse Not My.Computer.FileSystem.FileExists(cchfile) Then
            MsgBox("Crop characteristics file (" & cchfile & ") does not exist.")
        Else
            FileOpen(fnum, cchfile, OpenMode.Input)
            Do Until EOF(fnum) Or i9 > 50
                inline = LineInput(fnum)
                If Trim(inline) <> "" And Mid(inline, 1, 1) <> "#" Then
                    UserData(0, i9) = Trim(Mid(inline, 1, 31))
                    For k = 1 To 16
                        UserData(k, i9) = Trim(Mid(inline, IIf(k <= 11, 38 + 6 * (k - 1), 110 + 6 * (k - 12)), 6))
                    Next k
                    For k = 0 To 16
                        userdatn(k, i9) = UserData(k, i9)
                    Next k
                    ' The list shows the long form of "crop.coefficient set" names.
                    LongCropNameList(i9) = ConvertCropName(UserData(0, i9))
                    List1.Items.Add(LongCropNameList(i9))
                    i9 = i9 + 1
                End If
            Loop
            FileClose(fnum)
        End If
        If i9 > 0 Then List1.SelectedIndex = 0
        ok_to_validate = True
    End Sub

    ''' <summary>
    ''' Closing under Mono runs the Validating handler of every text box, not only the focused one,
    ''' so the hidden, blank alfalfa cutting fields of any other crop would each show a message. The
    ''' checks end when the window closes (WM_CLOSE); Newcrop_Load turns them on again.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = &H10 Then ok_to_validate = False
        MyBase.WndProc(m)
    End Sub
End Class
