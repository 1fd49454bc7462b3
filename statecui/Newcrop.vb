' Edits per-crop values held in two parallel string tables and writes them back as a fixed-width
' crop characteristics file. Picking a crop in List1 copies that crop's column of userdatn into
' the text boxes and option buttons. Every TextChanged or CheckedChanged handler then copies edits
' straight back into the same column through lind. Save and Save As check the planting and harvest
' dates, call Save or SaveAs, and then call SaveCCHfile, which reads file number 2 and writes file
' number 1, so both must be open by then. Command3 looks the selected crop up in cropdata and
' opens the crop coefficient dialog.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Newcrop
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Only row 0 is read here. It holds each crop's name, and the second index is the crop's
	''' position in List1.
	''' </summary>
	Dim UserData(19, 50) As String
	''' <summary>
	''' Parallel table of crop values kept as text, with the row as the field and the column as the
	''' crop. Rows 0 to 16 are written by SaveCCHfile. Rows 5, 9 and 10 pass through unchanged
	''' because no control on this form edits them.
	''' </summary>
	Dim userdatn(19, 50) As String
	
	Dim LongCropNameList(50) As String
	
	''' <summary>
	''' i9 is the number of crops SaveCCHfile writes and i8 is the zero-based column it is writing.
	''' ichg is set to 1 by every edit handler. lind is the List1 position, which all handlers use
	''' as the column into both tables, so list order must match column order.
	''' </summary>
	Dim i9, i8, ichg, lind As Short
	''' <summary>
	''' Line buffer for the header copy in SaveCCHfile.
	''' </summary>
	Dim X As String
	''' <summary>
	''' Class-level counters. Command3_Click and SaveCCHfile both loop on this I, while SaveCCHfile
	''' declares its own local J.
	''' </summary>
	Dim I As Short, J As Short
    ''' <summary>
    ''' Gates every Validating handler. It starts False, so those checks stay silent until something
    ''' sets it True.
    ''' </summary>
    Private ok_to_validate As Boolean = False
	
    Dim dirty_flag As Boolean = False
	
	''' <summary>
	''' Only ioption 1 and 5 do anything; 2, 3 and 4 fall through with no action. Each active case
	''' loads a crop list into cropdata, searches it for the crop chosen in List1, and opens
	''' frmCropCoef modally when the crop is found.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		
		Dim Success As Boolean
		
		Select Case ioption
			Case 1
                ' Check for list of BUTK crops from the current .kbc file
                Success = GetCropListFromKBCfile()
				' A failed load is not reported. The search below runs against whatever cropdata
				' then holds.
				If Not Success Then
					'could not find file--use default BUTK crop list
				End If
				
				' Zero means not found because the search starts at slot 1, so slot 0 of cropdata
				' is never compared.
				icrop1 = 0
				For I = 1 To 50
					' Both sides are trimmed, so padding does not matter: a cropname of "CORN  "
					' matches cropdata(3) = "CORN" and sets icrop1 to 3.
					If Trim(cropname) = Trim(cropdata(I)) Then
						icrop1 = I
						Exit For
					End If
				Next I
				If icrop1 = 0 Then
					MyMsgBoxPrompt = Trim(cropname) & " is not included in the crop coefficient file.  Select a different crop type or provide a different crop coefficient file."
					MyMsgBoxStyle = VB.MsgBoxStyle.Critical
					MyMsgBoxTitle = "Option Not Valid"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
				Else
					' icrop1 now holds the crop's 1-based slot in cropdata.
					frmCropCoef.ShowDialog()
					
				End If
				
			Case 2
                ' Check for list of NIR crops from the current .nir file
			Case 3
                ' Check for list of SPF crops from a current .spf file
			Case 4
                ' Process a tabular list of SMS KTOs
			Case 5
                ' Check for list of KPM crops from the current .kpm file
                Success = GetCropListFromKPMfile()
				If Not Success Then
					'could not find file--use default KPM crop list
				End If
				
				' Same lookup as case 1, run against the list loaded from the .kpm file.
				icrop1 = 0
				For I = 1 To 50
					If Trim(cropname) = Trim(cropdata(I)) Then
						icrop1 = I
						Exit For
					End If
				Next I
				If icrop1 = 0 Then
					MyMsgBoxPrompt = Trim(cropname) & " is not included in the crop coefficient file.  Select a different crop type or provide a different crop coefficient file."
					MyMsgBoxStyle = VB.MsgBoxStyle.Critical
					MyMsgBoxTitle = "Option Not Valid"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
				Else
					frmCropCoef.ShowDialog()
				End If
		End Select
		
	End Sub
	
	''' <summary>
	''' lind must be set before any control is filled. Each Text assignment raises its TextChanged
	''' handler, which writes the same value back into userdatn at lind and sets ichg to 1. A stale
	''' lind would copy this crop's values into the previous crop's column.
	''' </summary>
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		
		Dim Code As Short
		
        lind = List1.SelectedIndex

		
		' Only the first seven characters are tested. Any name beginning with ALFALFA, such as
		' "ALFALFA HAY", shows the two extra fields.
		If Mid(UserData(0, lind), 1, 7) = "ALFALFA" Then
			Code = 1
		Else
			Code = 0
		End If
		
		Text1.Text = userdatn(1, lind)
		Text2.Text = userdatn(2, lind)
		Text3.Text = userdatn(3, lind)
		Text4.Text = userdatn(4, lind)
		Text6.Text = userdatn(6, lind)
		
		' Under Option Strict Off the stored text is converted to a number for this test. Codes 0,
		' 1 and 2 select Option1, Option2 and Option3. Any other value leaves the buttons and
		' Text9 as they were. Setting Checked also runs the matching CheckedChanged handler, which
		' stores the same code again.
		If userdatn(13, lind) = 0 Then
			Option1.Checked = True
			Text9.Enabled = True
			' The two system colours mark the box as editable or greyed. Keep them paired with
			' the Enabled setting in every handler that toggles it.
			Text9.BackColor = System.Drawing.SystemColors.Window
		ElseIf userdatn(13, lind) = 1 Then 
			Option2.Checked = True
			Text9.Enabled = False
			Text9.BackColor = System.Drawing.SystemColors.InactiveBorder
		ElseIf userdatn(13, lind) = 2 Then 
			Option3.Checked = True
			Text9.Enabled = False
			Text9.BackColor = System.Drawing.SystemColors.InactiveBorder
		End If
		
		' Text8 and Text9 are crossed over: Text9 shows row 7 and Text8 shows row 8. This matches
		' the rows their TextChanged handlers write.
		Text8.Text = userdatn(8, lind)
		Text9.Text = userdatn(7, lind)
		
		' Same 0/1/2 scheme for row 14, driving Option5, Option6, Option7 and the Text8 box.
		If userdatn(14, lind) = 0 Then
			Option5.Checked = True
			Text8.Enabled = True
			Text8.BackColor = System.Drawing.SystemColors.Window
		ElseIf userdatn(14, lind) = 1 Then 
			Option6.Checked = True
			Text8.Enabled = False
			Text8.BackColor = System.Drawing.SystemColors.InactiveBorder
		ElseIf userdatn(14, lind) = 2 Then 
			Option7.Checked = True
			Text8.Enabled = False
			Text8.BackColor = System.Drawing.SystemColors.InactiveBorder
		End If
		
		Text11.Text = userdatn(11, lind)
		
		Text12.Text = userdatn(12, lind)
		' Rows 15 and 16 are loaded even when the boxes are hidden below, so a non-alfalfa crop
		' keeps its stored values.
		Text13.Text = userdatn(15, lind)
		Text14.Text = userdatn(16, lind)
		
		If Code = 1 Then
			Text13.Visible = True
			Text14.Visible = True
			Label16.Visible = True
			Label17.Visible = True
		Else
			Text13.Visible = False
			Text14.Visible = False
			Label16.Visible = False
			Label17.Visible = False
		End If
		' cropname is the value Command3_Click searches for in cropdata.
		cropname = UserData(0, lind)
        LongCropName = ConvertCropName(cropname)

    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Puts the current crop characteristics file name in InpFile1, then shows frmInputFileInfo
    ''' without waiting for it.
    ''' </summary>
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click

        InpFile1 = cchfile
        frmInputFileInfo.Show()
    End Sub

    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Prints the window

        PrintForm1.Print()

    End Sub

    ''' <summary>
    ''' Checks the four date boxes, then rewrites the current file. Save runs before SaveCCHfile,
    ''' which depends on file numbers 1 and 2 being open. The checks use Val, which stops at the
    ''' first non-numeric character: "7abc" passes as 7, while "abc" becomes 0 and fails.
    ''' </summary>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Any run-time error, including one raised inside Save or SaveCCHfile, jumps to
        ' Err_Renamed, which closes both file numbers.
        On Error GoTo Err_Renamed

        ' Save the current crop characteristics screen to the curent crop file

        If (Val(Text1.Text) < 1) Or (Val(Text1.Text) > 12) Then
            MyMsgBoxPrompt = "The planting month must be a value between 1 and 12."
            MyMsgBoxStyle = VB.MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text1.Focus()
            Exit Sub
        End If

        If (Val(Text2.Text) < 1) Or (Val(Text2.Text) > 31) Then
            MyMsgBoxPrompt = "The planting day must be a value between 1 and 31."
            MyMsgBoxStyle = VB.MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text2.Focus()
            Exit Sub
        End If

        If (Val(Text3.Text) < 1) Or (Val(Text3.Text) > 12) Then
            MyMsgBoxPrompt = "The harvest month must be a value between 1 and 12."
            MyMsgBoxStyle = VB.MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text3.Focus()
            Exit Sub
        End If

        If (Val(Text4.Text) < 1) Or (Val(Text4.Text) > 31) Then
            MyMsgBoxPrompt = "The harvest day must be a value between 1 and 31."
            MyMsgBoxStyle = VB.MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text4.Focus()
            Exit Sub
        End If
        ' ExistingFile is shared state, set here from cchfile just before the call.
        ExistingFile = cchfile
        Save(ExistingFile)
        ' Now save to the same path and filename as before
        SaveCCHfile()

        ' "temporar" is a relative path, so it is looked up in the current working directory.
        If My.Computer.FileSystem.FileExists("temporar") = True Then
            My.Computer.FileSystem.DeleteFile("temporar")
        End If

        Me.Close()
        Exit Sub

Err_Renamed:

        FileClose(1)
        FileClose(2)
        If Err.Number = 32755 Then Exit Sub ' Cancel was selected
        ' Any other error shows its description. The form stays open because Me.Close is skipped.
        If Err.Number > 0 Then MsgBox(Err.Description)

    End Sub

    ''' <summary>
    ''' Uses the same date checks as mnuSave_Click, then asks for a new .cch name. The dialog
    ''' repeats until ReserveCheck accepts the name and SaveAs reports a replace decision other than
    ''' 0. cchfile is switched to the new name before SaveCCHfile runs.
    ''' </summary>
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click

        On Error GoTo Err_Renamed

        ' Save current screen to a new file

        If (Val(Text1.Text) < 1) Or (Val(Text1.Text) > 12) Then
            MyMsgBoxPrompt = "The planting month must be a value between 1 and 12."
            MyMsgBoxStyle = VB.MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text1.Focus()
            Exit Sub
        End If
        If (Val(Text2.Text) < 1) Or (Val(Text2.Text) > 31) Then
            MyMsgBoxPrompt = "The planting day must be a value between 1 and 31."
            MyMsgBoxStyle = VB.MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text2.Focus()
            Exit Sub
        End If
        If (Val(Text3.Text) < 1) Or (Val(Text3.Text) > 12) Then
            MyMsgBoxPrompt = "The harvest month must be a value between 1 and 12."
            MyMsgBoxStyle = VB.MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text3.Focus()
            Exit Sub
        End If
        If (Val(Text4.Text) < 1) Or (Val(Text4.Text) > 31) Then
            MyMsgBoxPrompt = "The harvest day must be a value between 1 and 31."
            MyMsgBoxStyle = VB.MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Text4.Focus()
            Exit Sub
        End If

        CommonDialog1Save.Filter = "Crop Characteristics Files (*.cch)|*.cch|All Files (*.*)|*.*"
        CommonDialog1Save.FilterIndex = 1

' When SaveAs leaves flgReplace at 0, control returns here and the dialog opens again with a blank
' name.
GetFileName:
        ' The closing condition 1 = 0 is never true. Exit Do on an accepted name and the Cancel
        ' exit are the only ways out.
        Do
            CommonDialog1Save.FileName = ""
            CommonDialog1Save.InitialDirectory = datapath
            ' The dialog's overwrite prompt is off. Whether an existing file may be replaced is
            ' read back from flgReplace after SaveAs instead.
            CommonDialog1Save.OverwritePrompt = False
            CommonDialog1Save.Title = "Save Crop Characteristics File"
            Dim result As DialogResult = CommonDialog1Save.ShowDialog()

            ' If the user selects cancel, then exit the sub routine
            If result = System.Windows.Forms.DialogResult.Cancel Then
                ' On a normal cancel Err.Number is 0, so this path just leaves the sub without a
                ' message.
                If Err.Number = 32755 Then Exit Sub ' no action if user chooses cancel
                If Err.Number > 0 Then MsgBox(Err.Description)
                Exit Sub
            End If

            ' Check for valid filename
            ReserveCheck(CommonDialog1Save.FileName)
            ' If its invalid then display a warning message and try again
            If flgFN = 1 Then
                MsgBox("Reserved Filename - Select a different filename.")
                ' go back and display the dialog box again to get another file name.
            Else
                Exit Do
            End If

        Loop Until 1 = 0

        ' Save to a new file, call subroutine
        ExistingFile = cchfile
        NewFileName = CommonDialog1Save.FileName
        SaveAs(ExistingFile, NewFileName)

        ' Example: if SaveAs sets flgReplace to 0, the GoTo reopens the dialog. Any other value
        ' carries on to write the file.
        If flgReplace = 0 Then
            GoTo GetFileName
        End If
        ' This must come before SaveCCHfile, which passes cchfile on as scenfl, so the scenario
        ' dialog sees the new name.
        cchfile = NewFileName
        SaveCCHfile()

        If My.Computer.FileSystem.FileExists("temporar") = True Then
            My.Computer.FileSystem.DeleteFile("temporar")
        End If

        Me.Close()
        Exit Sub


Err_Renamed:

        FileClose(1)
        FileClose(2)
        If Err.Number = 32755 Then Exit Sub
        If Err.Number > 0 Then MsgBox(Err.Description)

    End Sub

    ''' <summary>
    ''' Copies the leading # comment lines from file 2 to file 1, then writes one fixed-width row
    ''' per crop from userdatn. It then closes both files and opens frmScenSave modally. The first
    ''' line not starting with # is read and dropped, and nothing after it in file 2 is read, so the
    ''' data rows come only from userdatn.
    ''' </summary>
    Public Sub SaveCCHfile()

        Dim DLoc, Inc, J As Short

        ' If file 2 contains only # lines, LineInput reads past its end and raises an error, which
        ' goes to the caller's error handler.
        Do
            X = LineInput(2)
            If Mid(X, 1, 1) <> "#" Then Exit Do
            PrintLine(1, X)
        Loop

        ' Layout: the name fills the first 30 characters plus a 2-character gap. Each later field
        ' is right-justified in a 6-character column.
        DLoc = 30
        Inc = 6

        ' Rows are numbered 1 to i9 in the file, while userdatn columns run 0 to i9 - 1.
        For I = 1 To i9
            i8 = I - 1

            J = 0

            ' Print without a newline keeps the row open for the columns that follow.
            Print(1, userdatn(0, i8))

            J = J + DLoc + 2
            ' Str adds a leading space to non-negative numbers. For I = 3, Str gives " 3" of
            ' length 2, so four spaces are added and "     3" starts at column 32. Later fields
            ' start at columns 38, 44, 50 and so on, six apart.
            Print(1, TAB(J), Space(Inc - Len(Str(I))) & Str(I))

            J = J + Inc
            ' Every field uses this padding, so each value must fit in six characters. A longer
            ' value gives Space a negative count, which raises an error.
            Print(1, TAB(J), Space(Inc - Len(userdatn(1, i8))) & userdatn(1, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(2, i8))) & userdatn(2, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(3, i8))) & userdatn(3, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(4, i8))) & userdatn(4, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(5, i8))) & userdatn(5, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(6, i8))) & userdatn(6, i8))

            J = J + Inc
            ' Row 7 is written before row 8, so in the file Text9's value comes before Text8's.
            Print(1, TAB(J), Space(Inc - Len(userdatn(7, i8))) & userdatn(7, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(8, i8))) & userdatn(8, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(9, i8))) & userdatn(9, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(10, i8))) & userdatn(10, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(11, i8))) & userdatn(11, i8))

            J = J + Inc
            ' A constant "0.0" column, starting at column 104, sits between rows 11 and 12 and is
            ' written for every crop.
            Print(1, TAB(J), Space(Inc - Len("0.0")) & "0.0")

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(12, i8))) & userdatn(12, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(13, i8))) & userdatn(13, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(14, i8))) & userdatn(14, i8))

            J = J + Inc
            Print(1, TAB(J), Space(Inc - Len(userdatn(15, i8))) & userdatn(15, i8))

            J = J + Inc
            ' PrintLine ends the row after the last column, which starts at column 134.
            PrintLine(1, TAB(J), Space(Inc - Len(userdatn(16, i8))) & userdatn(16, i8))

        Next I
        ' Both files are closed before the scenario dialog opens.
        FileClose(1)
        FileClose(2)
        ' Display save scenarios and add to them if desired
        scenfl = cchfile
        ' scenfl takes cchfile, so a caller that changes files must update cchfile before calling,
        ' as mnuSaveAs_Click does.
        ischg = 1
        frmScenSave.ShowDialog()
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being set. The Checked
    ''' test lets only the newly chosen button store its code. Checked is resolved late-bound under
    ''' Option Strict Off.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
        If eventSender.Checked Then

            ' Code 0 keeps Text9 editable. The code is stored as text in row 13, which
            ' List1_SelectedIndexChanged reads back.
            userdatn(13, lind) = "0"
            Text9.Enabled = True
            Text9.BackColor = System.Drawing.SystemColors.Window

        End If

    End Sub
	
	
	''' <summary>
	''' Stores code 1 and locks Text9. The box's text stays in row 7 and is still written by
	''' SaveCCHfile.
	''' </summary>
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		If eventSender.Checked Then
			
			userdatn(13, lind) = "1"
			Text9.Enabled = False
			Text9.BackColor = System.Drawing.SystemColors.InactiveBorder
			
		End If
	End Sub
	
	
	''' <summary>
	''' Stores code 2, with the same locking as Option2.
	''' </summary>
	Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
		If eventSender.Checked Then
			
			userdatn(13, lind) = "2"
			Text9.Enabled = False
			Text9.BackColor = System.Drawing.SystemColors.InactiveBorder
			
		End If
	End Sub
	
	
	''' <summary>
	''' Second option group: Option5, Option6 and Option7 store 0, 1 or 2 in row 14 and control
	''' Text8 the way Option1 to Option3 control Text9.
	''' </summary>
	Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
		If eventSender.Checked Then
			
			userdatn(14, lind) = "0"
			Text8.Enabled = True
			Text8.BackColor = System.Drawing.SystemColors.Window
			
		End If
	End Sub
	
	
	Private Sub Option6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option6.CheckedChanged
		If eventSender.Checked Then
			
			userdatn(14, lind) = "1"
			Text8.Enabled = False
			Text8.BackColor = System.Drawing.SystemColors.InactiveBorder
			
		End If
	End Sub
	
	
	Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option7.CheckedChanged
		If eventSender.Checked Then
			
			userdatn(14, lind) = "2"
			Text8.Enabled = False
			Text8.BackColor = System.Drawing.SystemColors.InactiveBorder
			
		End If
	End Sub
	
	
	''' <summary>
	''' This check uses Val, which is looser than text1_Validating. On failure focus returns to the
	''' box, but the rejected text is already in userdatn row 1 because TextChanged stored it.
	''' </summary>
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		
		If (Val(Text1.Text) < 1) Or (Val(Text1.Text) > 12) Then
			MyMsgBoxPrompt = "The planting month must be a value between 1 and 12."
			MyMsgBoxStyle = VB.MsgBoxStyle.Critical
			MyMsgBoxTitle = "Check Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Text1.Focus()
            Exit Sub
        End If

    End Sub
	
	
	''' <summary>
	''' Every keystroke copies the text into the current crop's column and sets ichg. The text is
	''' stored unchecked, so the range checks never block what is kept in userdatn.
	''' </summary>
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged

        userdatn(1, lind) = Text1.Text
        ichg = 1
		
	End Sub
	
	
	''' <summary>
	''' The range is 1 to 31 for every month, so 31 is accepted even for a 30-day month.
	''' </summary>
	Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
		
		If (Val(Text2.Text) < 1) Or (Val(Text2.Text) > 31) Then
			MyMsgBoxPrompt = "The planting day must be a value between 1 and 31."
			MyMsgBoxStyle = VB.MsgBoxStyle.Critical
			MyMsgBoxTitle = "Check Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Text2.Focus()
			Exit Sub
		End If
		
	End Sub
	
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged

        userdatn(2, lind) = Text2.Text
        ichg = 1
		
	End Sub
	
	
	''' <summary>
	''' Harvest month check, using the same Val rule as Text1_Leave.
	''' </summary>
	Private Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
		
		If (Val(Text3.Text) < 1) Or (Val(Text3.Text) > 12) Then
			MyMsgBoxPrompt = "The harvest month must be a value between 1 and 12."
			MyMsgBoxStyle = VB.MsgBoxStyle.Critical
			MyMsgBoxTitle = "Check Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Text3.Focus()
			Exit Sub
        End If

    End Sub
	
	
	Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged

        userdatn(3, lind) = Text3.Text
        ichg = 1
		
	End Sub
	
	
	''' <summary>
	''' Harvest day check: 1 to 31 with no month-specific limit.
	''' </summary>
	Private Sub Text4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Leave
		
		If (Val(Text4.Text) < 1) Or (Val(Text4.Text) > 31) Then
			MyMsgBoxPrompt = "The harvest day must be a value between 1 and 31."
			MyMsgBoxStyle = VB.MsgBoxStyle.Critical
			MyMsgBoxTitle = "Check Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Text4.Focus()
			Exit Sub
		End If
		
	End Sub
	
	
	Private Sub Text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.TextChanged

        userdatn(4, lind) = Text4.Text
        ichg = 1
		
	End Sub
	
	
	''' <summary>
	''' Row 6 has no Leave check. Only text6_Validating, when enabled, limits it to 0 to 365.
	''' </summary>
	Private Sub Text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.TextChanged

        userdatn(6, lind) = Text6.Text
        ichg = 1
		
	End Sub
		
	
	''' <summary>
	''' Text8 writes row 8. See the crossing with Text9 in List1_SelectedIndexChanged.
	''' </summary>
	Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged

        userdatn(8, lind) = Text8.Text
        ichg = 1
		
	End Sub
	
	
	''' <summary>
	''' Text9 writes row 7, not row 9.
	''' </summary>
	Private Sub Text9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.TextChanged

        userdatn(7, lind) = Text9.Text
        ichg = 1
	
	End Sub

    Private Sub Text11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.TextChanged

        userdatn(11, lind) = Text11.Text
        ichg = 1

    End Sub
	
	
	Private Sub Text12_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text12.TextChanged

        userdatn(12, lind) = Text12.Text
        ichg = 1


    End Sub
	
	
	''' <summary>
	''' Text13 and Text14 keep writing rows 15 and 16 even while they are hidden for non-alfalfa
	''' crops.
	''' </summary>
	Private Sub Text13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.TextChanged

        userdatn(15, lind) = Text13.Text
        ichg = 1

    End Sub
	
	
	
	Private Sub Text14_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text14.TextChanged

        userdatn(16, lind) = Text14.Text
        ichg = 1


    End Sub

    ''' <summary>
    ''' Mean temperature check for Text9, from 0.0 to 100.0 inclusive. A rejection shows a message
    ''' and moves focus back, leaving e.Cancel unset. Example: "-1" is below 0 and "100.5" is above
    ''' 100, so both are rejected; "abc" fails TryParse and gets the same message.
    ''' </summary>
    Private Sub text9_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text9.Validating
        Dim input_num As Single

        If ok_to_validate Then
            ' Get and verify the mean temperature.
            If Single.TryParse(Text9.Text, input_num) Then
                ' Inside With, CompareTo works on input_num. The bounds 0 and 100 themselves pass
                ' both tests.
                With input_num
                    If .CompareTo(0.0!) < 0 Then
                        MsgBox("Invalid mean temperature. Enter a valid value (0.0 to 100.0 deg F).")
                        Text9.Focus()
                    ElseIf .CompareTo(100.0!) > 0 Then
                        MsgBox("Invalid mean temperature. Enter a valid value (0.0 to 100.0 deg F).")
                        Text9.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid mean temperature. Enter a valid value (0.0 to 100.0 deg F).")
                Text9.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same temperature check, applied to Text8.
    ''' </summary>
    Private Sub text8_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text8.Validating
        Dim input_num As Single

        If ok_to_validate Then
            ' Get and verify the mean temperature.
            If Single.TryParse(Text8.Text, input_num) Then
                With input_num
                    If .CompareTo(0.0!) < 0 Then
                        MsgBox("Invalid mean temperature. Enter a valid value (0.0 to 100.0 deg F).")
                        Text8.Focus()
                    ElseIf .CompareTo(100.0!) > 0 Then
                        MsgBox("Invalid mean temperature. Enter a valid value (0.0 to 100.0 deg F).")
                        Text8.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid mean temperature. Enter a valid value (0.0 to 100.0 deg F).")
                Text8.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Month check for Text1, accepting integers 1 to 12. Integer.TryParse rejects "5.5" and blank
    ''' text, unlike the Val-based Text1_Leave, so both checks can fire on one exit.
    ''' </summary>
    Private Sub text1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text1.Validating
        Dim input_num As Integer

        If ok_to_validate Then
            ' Get and verify the month.
            If Integer.TryParse(Text1.Text, input_num) Then
                With input_num
                    If .CompareTo(1) >= 0 AndAlso .CompareTo(12) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid month value. Should be an integer between 1 and 12.")
                        Text1.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid month value. Should be an integer between 1 and 12.")
                Text1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same integer month rule, applied to the harvest month in Text3.
    ''' </summary>
    Private Sub text3_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text3.Validating
        Dim input_num As Integer

        If ok_to_validate Then
            ' Get and verify the month.
            If Integer.TryParse(Text3.Text, input_num) Then
                With input_num
                    If .CompareTo(1) >= 0 AndAlso .CompareTo(12) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid month value. Should be an integer between 1 and 12.")
                        Text3.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid month value. Should be an integer between 1 and 12.")
                Text3.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Day check for Text2, accepting integers 1 to 31 with no month-specific limit.
    ''' </summary>
    Private Sub text2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text2.Validating
        Dim input_num As Integer

        If ok_to_validate Then
            ' Get and verify the day.
            If Integer.TryParse(Text2.Text, input_num) Then
                With input_num
                    If .CompareTo(1) >= 0 AndAlso .CompareTo(31) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid day value. Should be an integer between 1 and 31.")
                        Text2.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid day value. Should be an integer between 1 and 31.")
                Text2.Focus()
            End If
        End If
    End Sub

    Private Sub text4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text4.Validating
        Dim input_num As Integer

        If ok_to_validate Then
            ' Get and verify the day.
            If Integer.TryParse(Text4.Text, input_num) Then
                With input_num
                    If .CompareTo(1) >= 0 AndAlso .CompareTo(31) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid day value. Should be an integer between 1 and 31.")
                        Text4.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid day value. Should be an integer between 1 and 31.")
                Text4.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Day-count check, accepting integers 0 to 365 inclusive. "366" and "12.5" are both rejected.
    ''' </summary>
    Private Sub text6_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text6.Validating
        Dim input_num As Integer

        If ok_to_validate Then
            ' Get and verify the number of days.
            If Integer.TryParse(Text6.Text, input_num) Then
                With input_num
                    If .CompareTo(0) >= 0 AndAlso .CompareTo(365) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid number of days value. Should be an integer between 0 and 365.")
                        Text6.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid number of days value. Should be an integer between 0 and 365.")
                Text6.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Root zone depth check, parsed as Single and limited to 0 to 20. "20.5" is rejected and "0"
    ''' is accepted.
    ''' </summary>
    Private Sub text11_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text11.Validating
        Dim input_num As Single

        If ok_to_validate Then
            ' Get and verify the root zone depth.
            If Single.TryParse(Text11.Text, input_num) Then
                With input_num
                    If .CompareTo(0.0!) >= 0 AndAlso .CompareTo(20.0!) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid root zone depth value. Should be an numeric value between 0 and 20 (feet).")
                        Text11.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid root zone depth value. Should be an numeric value between 0 and 20 (feet).")
                Text11.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Application depth check, parsed as Single and limited to 0 to 12 inclusive.
    ''' </summary>
    Private Sub text12_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text12.Validating
        Dim input_num As Single

        If ok_to_validate Then
            ' Get and verify the application depth.
            If Single.TryParse(Text12.Text, input_num) Then
                With input_num
                    If .CompareTo(0.0!) >= 0 AndAlso .CompareTo(12.0!) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid application depth value. Should be an numeric value between 0 and 12 (inches).")
                        Text12.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid application depth value. Should be an numeric value between 0 and 12 (inches).")
                Text12.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same 0 to 365 day-count rule as text6_Validating, applied to row 15's box.
    ''' </summary>
    Private Sub text13_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text13.Validating
        Dim input_num As Integer

        If ok_to_validate Then
            ' Get and verify the number of days.
            If Integer.TryParse(Text13.Text, input_num) Then
                With input_num
                    If .CompareTo(0) >= 0 AndAlso .CompareTo(365) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid number of days value. Should be an integer between 0 and 365.")
                        Text13.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid number of days value. Should be an integer between 0 and 365.")
                Text13.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same 0 to 365 day-count rule, applied to row 16's box.
    ''' </summary>
    Private Sub text14_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Text14.Validating
        Dim input_num As Integer

        If ok_to_validate Then
            ' Get and verify the number of days.
            If Integer.TryParse(Text14.Text, input_num) Then
                With input_num
                    If .CompareTo(0) >= 0 AndAlso .CompareTo(365) <= 0 Then
                        ' This number is OK.
                    Else
                        MsgBox("Invalid number of days value. Should be an integer between 0 and 365.")
                        Text14.Focus()
                    End If
                End With
            Else
                MsgBox("Invalid number of days value. Should be an integer between 0 and 365.")
                Text14.Focus()
            End If
        End If
    End Sub
End Class
