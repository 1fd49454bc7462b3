Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Module Module2
	
	''' <summary>
	''' Pads with zeros, not spaces, so '7' with ilr 3 gives '007'. A string already ilr characters
	''' or longer is returned trimmed, never cut.
	''' </summary>
	Public Sub PADSTR(ByRef pstr As String, ByRef pstr1 As String, ByRef ilr As Short)
		Dim ipr As Short
		
		'Left pad a number string to make it ilr characters long and right justify the number
		pstr1 = Trim(Mid(pstr, 1, Len(pstr)))
		If Len(pstr1) <> ilr Then
			For ipr = Len(Trim(pstr)) + 1 To ilr
				pstr1 = "0" & pstr1
			Next ipr
		End If
	End Sub
	
	''' <summary>
	''' Only the part after the last ':' or '\' is compared, ignoring case, with reservef(1) to
	''' reservef(irf). flgFN ends as 1 on any match, else 0. Example: 'C:\data\x.rcu' is compared as
	''' 'x.rcu'.
	''' </summary>
	Public Sub ReserveCheck(ByRef CheckFN As String)
		Dim ifnc As Short
		Dim i As Short
		
		'Check filename string(CheckFN) to see if kind of file is being reserved, and should not be saved as.
		'CheckFN	=	Manipulation of input file name
		flgFN = 0
		ifnc = 0
		For i = 1 To Len(CheckFN)
			If Mid(CheckFN, i, 1) = ":" Or Mid(CheckFN, i, 1) = "\" Then ifnc = i
		Next i
		ifnc = ifnc + 1
		For i = 1 To irf
			If StrComp(Trim(Mid(CheckFN, ifnc, 70)), Trim(reservef(i)), CompareMethod.Text) = 0 Then
				flgFN = 1
			End If
		Next i
	End Sub
	
	''' <summary>
	''' A ':' as the second character marks a drive path, and a leading '/' a full path where there
	''' are no drive letters; either is left alone. Any other name gets
	''' datapath prepended with exactly one backslash between. The argument is changed in place.
	''' </summary>
	Public Function addpath(ByRef filenam3 As String) As Boolean
		'Function to check if NewFileName has the complete path.
		
		If Mid(filenam3, 2, 1) = ":" Or Mid(filenam3, 1, 1) = "/" Then
			filenam3 = filenam3
		ElseIf Mid(datapath, Len(datapath), 1) = "\" Then 
			filenam3 = datapath & filenam3
		Else
			filenam3 = datapath & "\" & filenam3
		End If
	End Function
	
	''' <summary>
	''' Same rule as addpath, using gispath.
	''' </summary>
	Public Function addgispath(ByRef filenam3 As String) As Boolean
		'Function to check if NewFileName has the complete path.
		
		If Mid(filenam3, 2, 1) = ":" Or Mid(filenam3, 1, 1) = "/" Then
			filenam3 = filenam3
		ElseIf Mid(gispath, Len(gispath), 1) = "\" Then 
			filenam3 = gispath & filenam3
		Else
			filenam3 = gispath & "\" & filenam3
		End If
	End Function
	
	''' <summary>
	''' Opens NewFileName for writing with a header and opens the old content for reading. Uses the
	''' shared globals tfile, temporary_file, iover, isame and flgReplace.
	''' </summary>
	Public Sub SaveAs(ByRef ExistingFile As String, ByRef NewFileName As String)
		Dim InputRecord As String
		
		'Tue 3/30/99........general save as routine for all programs
		'get input file name
		'temporary file
		On Error GoTo Err_Section
		'initialize variables
		iover = 0
		isame = 0
		flgReplace = 1
		
		'''''''''''''''''''''''''''''''''''''''''''this section needs to be same in all save as options'''''''''''
		If My.Computer.FileSystem.FileExists(NewFileName) Then
			'file already exists...
			'in order to replace a file with VBA you have to deliberately delete the existing file first
			
			'ask them if they want to replace it...click yes then delete and then open new file...
			'click no then exit subroutine
			
			'do a msg box here and ask if they want to over write the existing file
			'Replace File? Yes-No Msg Box
			
			MyMsgBoxPrompt = "The file " & NewFileName & " already exists." & Chr(13) & "Do you want to replace the existing file?"
			MyMsgBoxStyle = MsgBoxStyle.YesNo
			MyMsgBoxStyle = MyMsgBoxStyle Or MsgBoxStyle.Critical
			MyMsgBoxStyle = MyMsgBoxStyle Or MsgBoxStyle.Question
			' The default button is No, so pressing Enter keeps the existing file.
			MyMsgBoxStyle = MyMsgBoxStyle Or MsgBoxStyle.DefaultButton2
			MyMsgBoxTitle = "File Already Exists"
			
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			
			If MyMsgBoxResponse = MsgBoxResult.Yes Then
				iover = 1
				flgReplace = 1
			Else
				iover = 0
				flgReplace = 0
			End If
			'from here
			If iover = 1 Then
				''''''''''''''''''''''''''''''''''''''''''''''''''''end of SaveAs dialog code
				'
				' The names keep their letter case, which the file system here tells apart; they are
				' only compared without it.
				
				'   store your input file as tfile
				'check if ex file has complete path. If not, add path from .pthout file
				
				If Mid(ExistingFile, 2, 1) = ":" Or Mid(ExistingFile, 1, 1) = "/" Then
					tfile = ExistingFile
				ElseIf Mid(datapath, Len(datapath), 1) = "\" Then 
					tfile = datapath & ExistingFile
				Else
					tfile = datapath & "\" & ExistingFile
				End If
				
				'
				' define the temporary scratch file to store everything in
				If Mid(datapath, Len(datapath), 1) = "\" Then
					temporary_file = datapath & "temporar"
				Else
					temporary_file = datapath & "\temporar"
				End If
				
				' When input and output are the same file, the old content is copied to the
				' scratch file and the original is deleted before anything is written. Until the
				' caller finishes the save, that content exists only in the scratch file.
				If StrComp(Trim(tfile), Trim(NewFileName), CompareMethod.Text) = 0 Then
					'In & Out are the same file so:
					' put the output into a temporary file
					' read temporary file back into input
					' then save
					'
					'''''set same file flag equal to 1
					isame = 1
					'close the files
					FileClose(1)
					FileClose(2)
					'delete the temporary file if it exists
					If My.Computer.FileSystem.FileExists(temporary_file) Then
						My.Computer.FileSystem.DeleteFile(temporary_file)
					End If
					'open the temporary file for output
					FileOpen(2, temporary_file, OpenMode.Output)
					'open the input file
					FileOpen(1, tfile, OpenMode.Input)
					While Not EOF(1) '	Save the input file to the temporary file
						InputRecord = LineInput(1)
						PrintLine(2, InputRecord)
					End While 
					'close both files
					FileClose(2)
					'then close the input file
					FileClose(1)
					'delete the input file
					My.Computer.FileSystem.DeleteFile(tfile)
					'
				Else
					'delete the output file
					My.Computer.FileSystem.DeleteFile(NewFileName)
					'''''''end of same file inserted code
				End If
				'to here
			ElseIf iover = 0 Then 
				' Declining leaves flgReplace at 0 and opens no files, so callers must check it
				' before writing to channel 1 or 2.
				Exit Sub
			End If
		End If
		
		'close the file
		FileClose(1)
		'
		'open the file
		FileOpen(1, NewFileName, OpenMode.Output)
		' put the comment block in to the file
		PrintLine(1, "#Modified from " & ExistingFile & " by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
		PrintLine(1, "# ----------------------------------------------------------------------")
		'close output file
		FileClose(2)
		'reopen the output file to read from it
		''''''''''''''''''''''''''insert code on 5/28/97 '''''''''''''
		'''''''''if output is input, then read from output file (if it exists)
		If isame = 0 Then
			'do the copy from input to output
			If Mid(ExistingFile, 2, 1) = ":" Or Mid(ExistingFile, 1, 1) = "/" Then
				FileOpen(2, ExistingFile, OpenMode.Input)
			ElseIf Mid(datapath, Len(datapath), 1) = "\" Then 
				FileOpen(2, datapath & ExistingFile, OpenMode.Input)
			Else
				FileOpen(2, datapath & "\" & ExistingFile, OpenMode.Input)
			End If
		ElseIf isame = 1 Then 
			FileOpen(2, temporary_file, OpenMode.Input)
			'
		End If
		''''''end of insert 5/28/97
		
Err_Section: 
		' Success also falls through to this point with Err.Number 0, so no message is shown.
		If Err.Number = 32755 Then '	cancel button
			Exit Sub
		ElseIf Err.Number > 0 Then 
			MsgBox("Error - " & Err.Description)
		End If
		
		Exit Sub
		
	End Sub
	
	''' <summary>
	''' Rewrites ExistingFile in place. Its content always passes through the scratch file, the
	''' original is deleted, and the file is recreated with a two-line header. Channels 1 and 2 are
	''' left open as in SaveAs.
	''' </summary>
	Public Sub Save(ByRef ExistingFile As String)
		Dim InputRecord As String
		
		'Tue 3/30/99........general SAVE  routine for all programs
		' get the input file
		' tfile
		' temporary file
		' NewFileName
		
		InputRecord = ""
		'
		' open the error checking routine
		On Error GoTo Err_Section
		'
		'   store your input file as tfile
		'check if ex file has complete path. If not, add path from .pthout file
		If Mid(ExistingFile, 2, 1) = ":" Or Mid(ExistingFile, 1, 1) = "/" Then
			tfile = ExistingFile
		ElseIf Mid(datapath, Len(datapath), 1) = "\" Then 
			tfile = datapath & ExistingFile
		Else
			tfile = datapath & "\" & ExistingFile
		End If
		
		'
		' define the temporary scratch file to store everything in
		If Mid(datapath, Len(datapath), 1) = "\" Then
			temporary_file = datapath & "temporar"
		Else
			temporary_file = datapath & "\temporar"
		End If
		
		'
		'''''''''''''' end of this section that needs to be same for all programs
		' this section is the same for all programs
		'In & Out are the same file so:
		' put the output into a temporary file
		' read temporary file back into input
		' then save
		'
		'close the files
		FileClose(1)
		FileClose(2)
		'delete the temporary file if it exists
		If My.Computer.FileSystem.FileExists(temporary_file) Then
			My.Computer.FileSystem.DeleteFile(temporary_file)
		End If
		'open the temporary file for output
		FileOpen(2, temporary_file, OpenMode.Output)
		'open the input file
		FileOpen(1, tfile, OpenMode.Input)
		While Not EOF(1) '	Save the input file to the temporary file
			InputRecord = LineInput(1)
			PrintLine(2, InputRecord)
		End While 
		'close both files
		FileClose(2)
		'then close the input file
		FileClose(1)
		'delete the input file
		My.Computer.FileSystem.DeleteFile(tfile)
		'
		' reopen the input file, under the full name it was read from
		FileOpen(1, tfile, OpenMode.Output)
		' put the comment block in to the file
		PrintLine(1, "#Modified from " & ExistingFile & " by the StateCU interface.")
		PrintLine(1, "# ---------------------------")
		' open the temp file for input
		FileOpen(2, temporary_file, OpenMode.Input)
		'
		'''end of this section same for all programs
Err_Section: 
		If Err.Number = 32755 Then '	cancel button
			Exit Sub
		ElseIf Err.Number > 0 Then 
			MsgBox("Error - " & Err.Description)
		End If
		
		Exit Sub
		
	End Sub
	
	Public Function blnReadIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWFloodAcreage As Single, ByRef sngSWSprinklerAcreage As Single, ByRef sngSWGWFloodAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean
        Dim sngSWGWTotalAcreage As Single
        ' The layout is chosen by the length of the record's first 90 columns after trimming
        ' trailing spaces: 80 or more is read as the new layout, 64 to 79 as the old layout, and
        ' anything shorter is rejected with a message.
        If Len(VB.RTrim(Mid(strRecord, 1, 90))) >= 80 Then

            If Not blnReadNewIPYFileRecord(strRecord, intYear, strStructureID, sngCanalEfficiency, sngFloodEfficiency, sngSprinklerEfficiency, sngSWFloodAcreage, sngSWSprinklerAcreage, sngSWGWFloodAcreage, sngSWGWSprinklerAcreage, sngMaxPumpingRate, intGWMode, sngTotalAcreage) Then
                MsgBox("Error: Unable to read IPY file. Please check IPY file format.")
                blnReadIPYFileRecord = False
                Exit Function
            End If

        ElseIf Len(VB.RTrim(Mid(strRecord, 1, 90))) >= 64 Then

            If Not blnReadOldIPYFileRecord(strRecord, intYear, strStructureID, sngCanalEfficiency, sngFloodEfficiency, sngSprinklerEfficiency, sngSWGWTotalAcreage, sngSWGWSprinklerAcreage, sngMaxPumpingRate, intGWMode, sngTotalAcreage) Then
                MsgBox("Error: Unable to read IPY file. Please check IPY file format.")
                blnReadIPYFileRecord = False
                Exit Function
            End If

            'Convert groundwater and surfacewater only to new format
            sngSWSprinklerAcreage = 0
            ' Old records hold only the SW+GW total and its sprinkler part, so the flood part is
            ' the difference. A sprinkler figure above the total raises the total to match and
            ' leaves no flood acres. Example: total 60 with sprinkler 20 gives flood 40.
            If sngSWGWSprinklerAcreage > sngSWGWTotalAcreage Then
                sngSWGWTotalAcreage = sngSWGWSprinklerAcreage
                sngSWGWFloodAcreage = 0
            Else
                sngSWGWFloodAcreage = sngSWGWTotalAcreage - sngSWGWSprinklerAcreage
            End If
            ' Surface-water-only flood acreage is what remains of the total after the SW+GW acres,
            ' floored at 0. A zero or negative total gives 0. Example: total 100 and SW+GW 60
            ' gives 40.
            If sngTotalAcreage > 0 Then
                sngSWFloodAcreage = sngTotalAcreage - sngSWGWTotalAcreage
                If sngSWFloodAcreage < 0 Then sngSWFloodAcreage = 0
            Else
                sngSWFloodAcreage = 0
            End If

        Else

            MsgBox("Error: Unable to read IPY file. Please check IPY file format.")
            blnReadIPYFileRecord = False
            Exit Function

        End If

        ' Efficiencies may come in as fractions or as percents. Any value from 0 to 1 is taken as
        ' a fraction and scaled, so 0.65 becomes 65, and a percent of exactly 1 also becomes 100.
        ' A negative value ends the read with a message.
        If sngCanalEfficiency < 0 Then
            MsgBox("Error: Canal efficiency < 0 in IPY file. Please check IPY file format.")
            blnReadIPYFileRecord = False
            Exit Function
        ElseIf sngCanalEfficiency <= 1 Then
            sngCanalEfficiency = sngCanalEfficiency * 100
        End If

        If sngFloodEfficiency < 0 Then
            MsgBox("Error: Flood efficiency < 0 in IPY file. Please check IPY file format.")
            blnReadIPYFileRecord = False
            Exit Function
        ElseIf sngFloodEfficiency <= 1 Then
            sngFloodEfficiency = sngFloodEfficiency * 100
        End If

        If sngSprinklerEfficiency < 0 Then
            MsgBox("Error: Sprinkler efficiency < 0 in IPY file. Please check IPY file format.")
            blnReadIPYFileRecord = False
            Exit Function
        ElseIf sngSprinklerEfficiency <= 1 Then
            sngSprinklerEfficiency = sngSprinklerEfficiency * 100
        End If

        blnReadIPYFileRecord = True

    End Function

    Public Function blnReadNewIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWFloodAcreage As Single, ByRef sngSWSprinklerAcreage As Single, ByRef sngSWGWFloodAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean

        ' Fixed columns of the new layout are year 1-4, ID 6-17, three efficiencies of 6 from
        ' column 18, four acreages of 8 from column 36, pumping 68-79, mode 80-83 and total 84-90.
        ' Val gives 0 for a blank or non-numeric field, so this function always returns True.
        intYear = Val(VB.Trim(Mid(strRecord, 1, 4)))
        strStructureID = VB.Trim(Mid(strRecord, 6, 12))
        sngCanalEfficiency = Val(VB.Trim(Mid(strRecord, 18, 6)))
        sngFloodEfficiency = Val(VB.Trim(Mid(strRecord, 24, 6)))
        sngSprinklerEfficiency = Val(VB.Trim(Mid(strRecord, 30, 6)))
        sngSWFloodAcreage = Val(VB.Trim(Mid(strRecord, 36, 8)))
        sngSWSprinklerAcreage = Val(VB.Trim(Mid(strRecord, 44, 8)))
        sngSWGWFloodAcreage = Val(VB.Trim(Mid(strRecord, 52, 8)))
        sngSWGWSprinklerAcreage = Val(VB.Trim(Mid(strRecord, 60, 8)))
        sngMaxPumpingRate = Val(VB.Trim(Mid(strRecord, 68, 12)))
        intGWMode = Val(VB.Trim(Mid(strRecord, 80, 4)))
        sngTotalAcreage = Val(VB.Trim(Mid(strRecord, 84, 7)))

        blnReadNewIPYFileRecord = True

    End Function

    Public Function blnReadOldIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWGWTotalAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean

        ' The old layout matches the new one through column 35. After that it holds two acreages
        ' of 8 from column 36, pumping 52-63, mode 64-67 and total 68-74.
        intYear = Val(VB.Trim(Mid(strRecord, 1, 4)))
        strStructureID = VB.Trim(Mid(strRecord, 6, 12))
        sngCanalEfficiency = Val(VB.Trim(Mid(strRecord, 18, 6)))
        sngFloodEfficiency = Val(VB.Trim(Mid(strRecord, 24, 6)))
        sngSprinklerEfficiency = Val(VB.Trim(Mid(strRecord, 30, 6)))
        sngSWGWTotalAcreage = Val(VB.Trim(Mid(strRecord, 36, 8)))
        sngSWGWSprinklerAcreage = Val(VB.Trim(Mid(strRecord, 44, 8)))
        sngMaxPumpingRate = Val(VB.Trim(Mid(strRecord, 52, 12)))
        intGWMode = Val(VB.Trim(Mid(strRecord, 64, 4)))
        sngTotalAcreage = Val(VB.Trim(Mid(strRecord, 68, 7)))

        blnReadOldIPYFileRecord = True

    End Function

    Public Function blnWriteNewIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWFloodAcreage As Single, ByRef sngSWSprinklerAcreage As Single, ByRef sngSWGWFloodAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean

        ' Efficiencies are written as whole percents and acreages as whole numbers. Mode is
        ' written 3 wide and total 8 wide, so together they fill columns 80-90 as the reader
        ' expects. An ID longer than 12 characters, or a number wider than its field, gives Space
        ' a negative count, which raises an error.
        strRecord = Space(4 - Len(VB6.Format(intYear, "###0"))) & VB6.Format(intYear, "###0") & Space(1) & Trim(strStructureID) & Space(12 - Len(Trim(strStructureID))) & Space(6 - Len(VB6.Format(sngCanalEfficiency, "###0"))) & VB6.Format(sngCanalEfficiency, "###0") & Space(6 - Len(VB6.Format(sngFloodEfficiency, "###0"))) & VB6.Format(sngFloodEfficiency, "###0") & Space(6 - Len(VB6.Format(sngSprinklerEfficiency, "###0"))) & VB6.Format(sngSprinklerEfficiency, "###0") & Space(8 - Len(VB6.Format(sngSWFloodAcreage, "#####0"))) & VB6.Format(sngSWFloodAcreage, "#####0") & Space(8 - Len(VB6.Format(sngSWSprinklerAcreage, "#####0"))) & VB6.Format(sngSWSprinklerAcreage, "#####0") & Space(8 - Len(VB6.Format(sngSWGWFloodAcreage, "#####0"))) & VB6.Format(sngSWGWFloodAcreage, "#####0") & Space(8 - Len(VB6.Format(sngSWGWSprinklerAcreage, "#####0"))) & VB6.Format(sngSWGWSprinklerAcreage, "#####0") & Space(12 - Len(VB6.Format(sngMaxPumpingRate, "######0"))) & VB6.Format(sngMaxPumpingRate, "######0") & Space(3 - Len(VB6.Format(intGWMode, "0"))) & VB6.Format(intGWMode, "0") & Space(8 - Len(VB6.Format(sngTotalAcreage, "#####0"))) & VB6.Format(sngTotalAcreage, "#####0")

        blnWriteNewIPYFileRecord = True

    End Function

    Public Function blnWriteOldIPYFileRecord(ByRef strRecord As String, ByRef intYear As Short, ByRef strStructureID As String, ByRef sngCanalEfficiency As Single, ByRef sngFloodEfficiency As Single, ByRef sngSprinklerEfficiency As Single, ByRef sngSWGWTotalAcreage As Single, ByRef sngSWGWSprinklerAcreage As Single, ByRef sngMaxPumpingRate As Single, ByRef intGWMode As Short, ByRef sngTotalAcreage As Single) As Boolean

        ' Efficiencies are held as percents and written back as fractions, so 65 becomes 0.65. The
        ' record ends by column 74, below the 80 that would make the reader treat it as the new
        ' layout. The caller must pass the combined SW+GW total, not the split acreages.
        strRecord = Space(4 - Len(VB6.Format(intYear, "###0"))) & VB6.Format(intYear, "###0") & Space(1) & Trim(strStructureID) & Space(12 - Len(Trim(strStructureID))) & Space(6 - Len(VB6.Format(sngCanalEfficiency / 100, "0.00"))) & VB6.Format(sngCanalEfficiency / 100, "0.00") & Space(6 - Len(VB6.Format(sngFloodEfficiency / 100, "0.00"))) & VB6.Format(sngFloodEfficiency / 100, "0.00") & Space(6 - Len(VB6.Format(sngSprinklerEfficiency / 100, "0.00"))) & VB6.Format(sngSprinklerEfficiency / 100, "0.00") & Space(8 - Len(VB6.Format(sngSWGWTotalAcreage, "######"))) & VB6.Format(sngSWGWTotalAcreage, "######") & Space(8 - Len(VB6.Format(sngSWGWSprinklerAcreage, "######"))) & VB6.Format(sngSWGWSprinklerAcreage, "######") & Space(12 - Len(VB6.Format(sngMaxPumpingRate, "#######"))) & VB6.Format(sngMaxPumpingRate, "#######") & Space(3 - Len(VB6.Format(intGWMode, "#"))) & VB6.Format(intGWMode, "#") & Space(8 - Len(VB6.Format(sngTotalAcreage, "######"))) & VB6.Format(sngTotalAcreage, "######")

        blnWriteOldIPYFileRecord = True

    End Function
	
	''' <summary>
	''' Expects channel 2 open on the old content and channel 1 open for the new file, as SaveAs or
	''' Save leave them.
	''' </summary>
	Public Sub SaveRCUfile()
		Dim InputRecord As String
		
		'Sat 10/18/2003...add a block like this to all the save programs
		' save the complete RCU file with units
		'
		'copy all the comments for the file
		Do 
			' Only the leading '#' lines are copied. The first other line ends the loop and is
			' dropped, along with the rest of the old body, which the key list below replaces. The
			' header from SaveAs sits above these lines, so each save adds another header.
			InputRecord = LineInput(2)
			If Left(InputRecord, 1) = "#" Then
				PrintLine(1, InputRecord)
			End If
		Loop Until Mid(InputRecord, 1, 1) <> "#"
		'
		'Start by writing the paths to each input file
		If ccufile <> "" Then
			Call addpath(ccufile)
			PrintLine(1, "CUControl = " & ccufile)
		End If
		If clifile <> "" Then
			Call addpath(clifile)
			PrintLine(1, "ClimateStation = " & clifile)
		End If
		If tmpfile <> "" Then
			Call addpath(tmpfile)
			PrintLine(1, "MeanTemperature_Monthly = " & tmpfile)
		End If
		If pptfile <> "" Then
			Call addpath(pptfile)
			PrintLine(1, "Precipitation_Monthly = " & pptfile)
		End If
		If fdfile <> "" Then
			Call addpath(fdfile)
			PrintLine(1, "FrostDate_Yearly = " & fdfile)
		End If
		If cchfile <> "" Then
			Call addpath(cchfile)
			PrintLine(1, "CropCharacteristic = " & cchfile)
		End If
		If kbcfile <> "" Then
			Call addpath(kbcfile)
			PrintLine(1, "Blaney-Criddle_CropCoefficient = " & kbcfile)
		End If
		If strFile <> "" Then
			Call addpath(strFile)
			PrintLine(1, "Structure = " & strFile)
		End If
		If cdsfile <> "" Then
			Call addpath(cdsfile)
			PrintLine(1, "CropDistribution_Yearly = " & cdsfile)
		End If
		If ddhfile <> "" Then
			Call addpath(ddhfile)
			PrintLine(1, "Diversion_Historic_Monthly = " & ddhfile)
		End If
		If pvhfile <> "" Then
			Call addpath(pvhfile)
			PrintLine(1, "Well_Historic_Monthly = " & pvhfile)
		End If
		If ipyfile <> "" Then
			Call addpath(ipyfile)
			PrintLine(1, "IrrigationParameter_Yearly = " & ipyfile)
		End If
		If ddrfile <> "" Then
			Call addpath(ddrfile)
			PrintLine(1, "Diversion_Right = " & ddrfile)
		End If
		If admfile <> "" Then
			Call addpath(admfile)
			PrintLine(1, "AdministrationDate_Monthly = " & admfile)
		End If
		If addfile <> "" Then
			Call addpath(addfile)
			PrintLine(1, "AdministrationDate_Daily = " & addfile)
		End If
		If dddfile <> "" Then
			Call addpath(dddfile)
			PrintLine(1, "Diversion_Historic_Daily = " & dddfile)
		End If
		If drafile <> "" Then
			Call addpath(drafile)
			PrintLine(1, "Drain_Historic_Monthly = " & drafile)
		End If
		If stategis <> "" Then
			Call addpath(stategis)
			PrintLine(1, "gis_state = " & stategis)
		End If
		If divgis <> "" Then
			Call addpath(divgis)
			PrintLine(1, "gis_basins = " & divgis)
		End If
		If hydrogis <> "" Then
			Call addpath(hydrogis)
			PrintLine(1, "gis_rivers = " & hydrogis)
		End If
		If strucgis <> "" Then
			Call addpath(strucgis)
			PrintLine(1, "gis_structures = " & strucgis)
		End If
		If climgis <> "" Then
			Call addpath(climgis)
			PrintLine(1, "gis_climate_stations = " & climgis)
		End If
		If kpmfile <> "" Then
			Call addpath(kpmfile)
			PrintLine(1, "Penman_CropCoefficient = " & kpmfile)
		End If
		If tmxfile <> "" Then
			Call addpath(tmxfile)
			PrintLine(1, "MaxTemperature_Daily = " & tmxfile)
		End If
		If tmnfile <> "" Then
			Call addpath(tmnfile)
			PrintLine(1, "MinTemperature_Daily = " & tmnfile)
		End If
		If pdyfile <> "" Then
			Call addpath(pdyfile)
			PrintLine(1, "Precipitation_Daily = " & pdyfile)
		End If
		If solfile <> "" Then
			Call addpath(solfile)
			PrintLine(1, "SolarRadiation_Daily = " & solfile)
		End If
		If vapfile <> "" Then
			Call addpath(vapfile)
			PrintLine(1, "VaporPressure_Daily = " & vapfile)
		End If
		If wndfile <> "" Then
			Call addpath(wndfile)
			PrintLine(1, "Wind_Daily = " & wndfile)
		End If
		'''''''''close the write file
		' close the files for writing
		'close the read files
		FileClose(1)
		'''''''close the temporary read file
		FileClose(2)
		'
		'delete the files
		'''''''remove the temporary files
		If My.Computer.FileSystem.FileExists(temporary_file) Then
			My.Computer.FileSystem.DeleteFile(temporary_file)
		End If
	End Sub
	
	''' <summary>
	''' Clears 50 crops with 50 coefficient pairs each, then loads crops in file order. Open or read
	''' errors are not caught here, and the function only returns True.
	''' </summary>
	Public Function GetCropListFromKBCfile() As Boolean
		Dim crop As String
		Dim CropBeg As Short
		Dim cnt As Short
		Dim cks As Short
		Dim ivrd As Short
		
		'
		'Set up the variables needed for each program
		' cropdata(i) =
		'Tue 3/30/99...general program for reading a file for crops.
		'Kbc file format: (xx.crop data)
		'########################################################
		crop = ""
		'
		If Mid(kbcfile, 2, 1) = ":" Or Mid(kbcfile, 1, 1) = "/" Then
			FileOpen(1, kbcfile, OpenMode.Input)
		ElseIf Mid(datapath, Len(datapath), 1) = "\" Then 
			FileOpen(1, datapath & kbcfile, OpenMode.Input)
		Else
			FileOpen(1, datapath & "\" & kbcfile, OpenMode.Input)
		End If
		'rewind input file
		'set counters to zero
		cks = 0
		intKBCcount = 0
		For cnt = 1 To 50
			CUtyp(cnt) = 0
			cropdata(cnt) = CStr(0)
			croptyp(cnt) = 0
			For cks = 1 To 50
				UserData1(cnt, cks) = 0
				userdata2(cnt, cks) = 0
			Next cks
		Next cnt
		' Skips the leading '#' lines. The first other line and the line after it are both
		' consumed, so crop records start on the line after that.
		While Not EOF(1)
			crop = LineInput(1)
			If Mid(crop, 1, 1) <> "#" Then
				crop = LineInput(1)
				Exit While 
			End If
		End While 
		While Not EOF(1)
			intKBCcount = intKBCcount + 1
			' The leading number of each record is read into cnt and discarded.
			Input(1, cnt)
			Input(1, crop)
			ivrd = 0
			'use a for next loop to find out if a crop type has been identified
			' if it has quit the search
			' if it hasn't keep searching through the string
			'
			For CropBeg = 1 To Len(crop)
				If Mid(crop, CropBeg, 3) = "Day" Then
					ivrd = 1
					If Mid(crop, CropBeg + 4, 1) = "1" Then
						CUtyp(intKBCcount) = 1
					ElseIf Mid(crop, CropBeg + 4, 1) = "2" Then 
						CUtyp(intKBCcount) = 2
					ElseIf Mid(crop, CropBeg + 4, 1) = "3" Then 
						CUtyp(intKBCcount) = 3
					ElseIf Mid(crop, CropBeg + 4, 1) = "4" Then 
						CUtyp(intKBCcount) = 4
					Else
						CUtyp(intKBCcount) = 0
					End If
				End If
				If Mid(crop, CropBeg, 7) = "Percent" Then
					ivrd = 2
					If Mid(crop, CropBeg + 8, 1) = "1" Then
						CUtyp(intKBCcount) = 1
					ElseIf Mid(crop, CropBeg + 8, 1) = "2" Then 
						CUtyp(intKBCcount) = 2
					ElseIf Mid(crop, CropBeg + 8, 1) = "3" Then 
						CUtyp(intKBCcount) = 3
					ElseIf Mid(crop, CropBeg + 8, 1) = "4" Then 
						CUtyp(intKBCcount) = 4
					Else
						CUtyp(intKBCcount) = 0
					End If
				End If
				If ivrd > 0 Then Exit For 'exit for loop
			Next CropBeg
			' With no marker, CropBeg ends one past the length, so the whole text becomes the name
			' and ivrd stays 0.
			cropdata(intKBCcount) = Mid(crop, 1, CropBeg - 1)
			croptyp(intKBCcount) = ivrd
			'read and write the daily or percent data to the files
			If ivrd = 1 Then
				' Daily crops carry 25 pairs and percent crops 21.
				For cnt = 1 To 25
					Input(1, UserData1(intKBCcount, cnt))
					Input(1, userdata2(intKBCcount, cnt))
				Next cnt
			ElseIf ivrd = 2 Then 
				For cnt = 1 To 21
					Input(1, UserData1(intKBCcount, cnt))
					Input(1, userdata2(intKBCcount, cnt))
				Next cnt
			Else 'error no type for data
				' A record with no type ends loading, but it is still counted in intKBCcount.
				Exit While 
			End If
		End While 
		FileClose(1)
		'
		GetCropListFromKBCfile = True
	End Function
	
	Public Function GetCropListFromKPMfile() As Boolean
		Dim crop As String
		Dim CropBeg As Short
		Dim cnt As Short
		Dim cks As Short
		
		'
		'Set up the variables needed for each program
		' cropdata(i) =
		'Kpm file format: (xx.crop data)
		'########################################################
		crop = ""
		'
		If Mid(kpmfile, 2, 1) = ":" Or Mid(kpmfile, 1, 1) = "/" Then
			FileOpen(1, kpmfile, OpenMode.Input)
		ElseIf Mid(datapath, Len(datapath), 1) = "\" Then 
			FileOpen(1, datapath & kpmfile, OpenMode.Input)
		Else
			FileOpen(1, datapath & "\" & kpmfile, OpenMode.Input)
		End If
		'rewind input file
		'set counters to zero
		cks = 0
		intKPMcount = 0
		For cnt = 1 To 50
			CUtyp(cnt) = 0
			cropdata(cnt) = CStr(0)
			croptyp(cnt) = 0
			For cks = 1 To 50
				UserData1(cnt, cks) = 0
				userdata2(cnt, cks) = 0
			Next cks
		Next cnt
		' Same skip as the KBC reader: the first non-comment line and the next one are both
		' consumed.
		While Not EOF(1)
			crop = LineInput(1)
			If Mid(crop, 1, 1) <> "#" Then
				crop = LineInput(1)
				Exit While 
			End If
		End While 
        Dim Temp As String
        Do While Not EOF(1)
            intKPMcount = intKPMcount + 1
            ' The leading number of each record is read into cnt and discarded.
            Input(1, cnt)
            Input(1, crop)
            cropdata(intKPMcount) = Trim(crop)

            ' The pair count depends on the first five letters of the name, ignoring case: 'alfal'
            ' gives 33, 'grass' 11 and anything else 22. There is no type marker and no stop on a
            ' bad record.
            Temp = LCase(Left(Trim(crop), 5))
            Select Case Temp
                Case "alfal"
                    NumCropCoeff = 33
                Case "grass"
                    NumCropCoeff = 11
                Case Else
                    NumCropCoeff = 22
            End Select

            For cnt = 1 To NumCropCoeff
                Input(1, UserData1(intKPMcount, cnt))
                Input(1, userdata2(intKPMcount, cnt))
            Next cnt
        Loop
		FileClose(1)
		'
		GetCropListFromKPMfile = True
	End Function
End Module
