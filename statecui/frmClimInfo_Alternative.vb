' Lets the user pick a climate station, or in structure mode (iclim 0) a field location as well,
' then edit its location data and open editors for its climate series, weighting or crop
' distribution. Every list click or key goes through ResetFormAfterListSelect. It sets the shared
' selid and selid2 indices, fills the text boxes and enables only the buttons whose data codes are
' positive. SaveClimateInfoFormData copies the boxes back into the global arrays as fixed-width
' text and then regenerates the whole station or structure file, keeping only the old file's
' leading '#' lines. A successful save clears CloseAsk_frmClimInfo and closes the form, so
' FormClosing skips its prompts and the caller shows the form again.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Most of the state used here is declared outside the form: the selection indices, the file names
''' and the station and structure arrays. It therefore survives the Close and Show cycles that the
''' save paths go through.
''' </summary>
Friend Class frmClimInfo_Alternative
	Inherits System.Windows.Forms.Form
	
	Dim I As Short
	Dim J As Short
	Dim K As Short
	Dim L As Short
	Dim temp1 As String
	''' <summary>
	''' Only Load writes this table. It sets column 1 of a station's row when idcodet for that
	''' station is positive. Rows go up to 300, so station indices above that fall outside it.
	''' </summary>
	Dim bDataFlag(300, 10) As Boolean
	''' <summary>
	''' Set to True at the start of CreateClimateStationFile and to False on a cancelled dialog or a
	''' write error. SaveClimateInfoFormData checks it and stops before closing the form.
	''' </summary>
	Dim ExitFlagCreateClimateStationFile As Boolean
	''' <summary>
	''' Plays the same role for CreateStructureFile. AddWeightedStationButton_Click also reads it
	''' after saving, to choose between appending the new field to the crop distribution file and
	''' clearing the field out of the arrays again.
	''' </summary>
	Dim ExitFlagCreateStructureFile As Boolean
	Dim itsaved As Boolean = False
	
	''' <summary>
	''' Decides whether the form may close. If CloseAsk_frmClimInfo is False (a save path is closing
	''' the form) or ComingFromCropDist is True, the temperature, precipitation, frost and weighting
	''' windows are closed without asking. Otherwise the user is warned about open data windows,
	''' then about an open weighting window, and is then asked whether to save the selection. Any
	''' answer other than Yes to either warning cancels the close at once.
	''' </summary>
	Private Sub frmClimInfo_Alternative_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' Cancel is a local copy that each branch sets and that is written back to eventArgs at
		' the end. The two early exits write it back themselves because they skip that final
		' assignment.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		'PURPOSE: Closes any other open forms associated with the climate station editing
		'SPECIAL REQUIREMENTS: None
		Dim cf As System.Windows.Forms.Form
		' Every save path sets CloseAsk_frmClimInfo to False before calling Me.Close, and Load
		' sets it back to True. A close caused by saving therefore comes through here without
		' prompts.
		If Not CloseAsk_frmClimInfo Then
			
			For	Each cf In System.Windows.Forms.Application.OpenForms
				' Form names are lowercased before the comparison, so the match ignores the casing
				' of each form's Name.
				Select Case LCase(cf.Name)
					Case "frmtemp2", "frmprecip2", "frmfrost2", "frmclimwts"
						cf.Close()
				End Select
			Next cf
			Cancel = False
		ElseIf ComingFromCropDist Then 
			For	Each cf In System.Windows.Forms.Application.OpenForms
				Select Case LCase(cf.Name)
					Case "frmtemp2", "frmprecip2", "frmfrost2", "frmclimwts"
						cf.Close()
				End Select
			Next cf
			Cancel = False
		Else
			Dim RetVal1 As Boolean
			Dim RetVal2 As Boolean
			RetVal1 = False
			RetVal2 = False
			' RetVal1 records whether any monthly temperature, precipitation or frost window is
			' open, and each such window is brought forward so the user sees what would be closed.
			' RetVal2 only records whether the weighting window is open.
			For	Each cf In System.Windows.Forms.Application.OpenForms
				Select Case LCase(cf.Name)
					Case "frmtemp2", "frmprecip2", "frmfrost2"
						RetVal1 = True
						cf.Activate()
					Case "frmclimwts"
						RetVal2 = True
				End Select
			Next cf
			If RetVal1 Then 'one or more climate data windows are still open
				MyMsgBoxPrompt = "Climate data windows are still open!  If you continue these windows will automatically be closed and any unsaved changes made in these windows will be lost.  Are you sure you want to continue?"
				' The style adds OkCancel (1) and AbortRetryIgnore (2) to give 3, the
				' Yes/No/Cancel button set. DefaultButton3 makes Cancel the default, so pressing
				' Enter keeps the form open. The tests below compare against MsgBoxResult.Yes and
				' No accordingly.
				MyMsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.DefaultButton3
				MyMsgBoxTitle = "Warning"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				' Yes closes only the three data windows. No and Cancel both fall to the Else and
				' stop the close.
				If MyMsgBoxResponse = MsgBoxResult.Yes Then
					For	Each cf In System.Windows.Forms.Application.OpenForms
						Select Case LCase(cf.Name)
							Case "frmtemp2", "frmprecip2", "frmfrost2"
								cf.Close()
						End Select
					Next cf
				Else
					Cancel = True
					eventArgs.Cancel = Cancel
					Exit Sub
				End If
			End If
			' The weighting warning applies only in structure mode, and only after a selection has
			' set ClimStaExists above 0. Otherwise an open weighting window is not touched here.
			If RetVal2 And iclim = 0 And ClimStaExists > 0 Then 
				'station weighting window is still open
				frmClimWts.Activate()
				MyMsgBoxPrompt = "The station weighting window is still open!  If you continue the station weighting window will automatically be closed and any unsaved changes made in this window will be lost.  Are you sure you want to continue?"
				MyMsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.DefaultButton3
				MyMsgBoxTitle = "Warning"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				If MyMsgBoxResponse = MsgBoxResult.Yes Then
					frmClimWts.Close()
				Else
					Cancel = True
					eventArgs.Cancel = Cancel
					Exit Sub
				End If
			End If

			' The save question is asked when a station is selected, or in structure mode when a
			' field is selected. With no selection the form closes without asking.
			If ClimStaExists > 0 And (selid > 0 Or (iclim = 0 And selid2 > 0)) Then 'a station or field is currently selected but may also be in edit mode
				Me.Activate()
				MyMsgBoxPrompt = "Do you need to save any changes that were made on this form for the currently selected station?"
				MyMsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.DefaultButton3
				MyMsgBoxTitle = "Warning"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				' Yes writes the edits through the same path as File/Save and lets the close go
				' on. No discards them, and Cancel keeps the form open.
				If MyMsgBoxResponse = MsgBoxResult.Yes Then 'yes, save data...
					SaveClimateInfoFormData(False, False)
					Cancel = False
				ElseIf MyMsgBoxResponse = MsgBoxResult.No Then 
					Cancel = False
				Else
					Cancel = True
				End If
			Else
				Cancel = False
			End If
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	
	''' <summary>
	''' Fills the labels of frmAboutMap and shows it modally. In structure mode the text explains
	''' the '+' marks that Load puts on stations also found in the structure arrays, and the '*'
	''' marks on fields with no station of the same ID. The other mode blanks the labels it does not
	''' use.
	''' </summary>
	Public Sub mnuAboutClimateStations_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		'PURPOSE: Edits the climate station names
		'SPECIAL REQUIREMENTS: None
		Select Case iclim
			Case 0 'for structure/climate file
				frmAboutMap.Label1.Text = "This form contains a list of climate stations and fields included in a special type of consumptive use analysis for a 'unit' acreage when no water supply is considered."
				frmAboutMap.Label2.Text = "Climate stations with no mark in the 'Scenario' column:"
				frmAboutMap.Label3.Text = "These are climate stations that ARE NOT included in the consumptive use analysis when the StateCU model is run.  However, they CAN be used when creating a new field location by selecting the 'Add a Field Location' button.  The climate station data can be edited in this form, but are not saved until the user selects File/Save from the menu while the station is still selected."
				
				frmAboutMap.Label4.Text = "Climate stations marked with a '+' symbol in the 'Scenario' column:"
				frmAboutMap.Label5.Text = "These are climate stations that ARE included in the consumptive use analysis when the StateCU model is run.  They also can be used when creating a new field location by selecting the 'Add a Field Location' button.  The climate station data can be edited in this form and are saved when the user selects File/Save from the menu. The crop information associated with this station can also be viewed/edited using the 'View/Edit Crop Types' button."
				
				frmAboutMap.Label6.Text = "Field locations marked with a '*' symbol in the 'Scenario' column:"
				frmAboutMap.Label7.Text = "These are field locations that ARE included in the consumptive use analysis when the StateCU model is run.  They are associated with one or more climate stations and can be edited by selecting the 'View/Edit Field Weighting and Orographic Adjustments' button.  Data are not saved until the user selects File/Save from the menu. " & _
				"The crop information associated with this field location can also be viewed/edited using the 'View/Edit Crop Types' button."
				
			Case Else
				frmAboutMap.Label1.Text = "This form contains a list of climate stations availabe to use in the consumptive use analysis."
				frmAboutMap.Label2.Text = ""
				frmAboutMap.Label3.Text = "The climate station data can be edited on this form, but are not saved until the user selects File/Save from the menu while the station is still selected."
				frmAboutMap.Label4.Text = ""
				frmAboutMap.Label5.Text = "Climate station data for the selected station can be viewed using the matrix of buttons at the bottom of the window."
				frmAboutMap.Label6.Text = ""
				frmAboutMap.Label7.Text = ""
		End Select
		frmAboutMap.ShowDialog()
	End Sub
	
	''' <summary>
	''' Opens the daily maximum temperature editor modally. ResetFormAfterListSelect enables this
	''' button only under ioption 3, 4 or 5, and only when idcodetmx is positive for the selected
	''' station.
	''' </summary>
	Private Sub ViewDailyMaxTempButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyMaxTempButton.Click
		'PURPOSE: Edits the daily maximum temperature data
		'SPECIAL REQUIREMENTS: None
		frmTMX2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Enabled only under ioption 3, 4 or 5 when idcodetmn is positive for the selected station.
	''' </summary>
	Private Sub ViewDailyMinTempButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyMinTempButton.Click
		'PURPOSE: Edits the daily minimum temperature data
		'SPECIAL REQUIREMENTS: None
		frmTMN2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Enabled only under ioption 3, 4 or 5 when idcodepdy is positive for the selected station.
	''' </summary>
	Private Sub ViewDailyPrecipButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyPrecipButton.Click
		'PURPOSE: Edits the daily precipitation data
		'SPECIAL REQUIREMENTS: None
		frmPDY2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Enabled only under ioption 3, 4 or 5 when idcodewnd is positive for the selected station.
	''' </summary>
	Private Sub ViewDailyWindSpeedButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyWindSpeedButton.Click
		'PURPOSE: Edits the daily wind speed data
		'SPECIAL REQUIREMENTS: None
		frmWND2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Enabled only under ioption 3, 4 or 5 when idcodesol is positive for the selected station.
	''' </summary>
	Private Sub ViewDailySolarRadButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewDailySolarRadButton.Click
		'PURPOSE: Edits the daily solar radiation data
		'SPECIAL REQUIREMENTS: None
		frmSOL2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Enabled only under ioption 3, 4 or 5 when idcodevap is positive for the selected station.
	''' </summary>
	Private Sub ViewDailyVaporPressButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyVaporPressButton.Click
		'PURPOSE: Edits the daily vapor pressure data
		'SPECIAL REQUIREMENTS: None
		frmVAP2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Adds a field weighted from up to five climate stations. frmClimWts is shown modally, and its
	''' result code ExitFlagfrmClimWts chooses the path. 0 reselects the previous row. 1 saves the
	''' structure file in place and appends the field to the current crop distribution file. 2 falls
	''' through to the save-as path below, and any other value changes nothing. Both saving paths
	''' then open frmCDS2 on the new field.
	''' </summary>
	Private Sub AddWeightedStationButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddWeightedStationButton.Click
		'PURPOSE: Add a new weighted station
		'SPECIAL REQUIREMENTS: None
		Dim temppos As Short
		Dim QueryForSaveAfterStr As Short
		
		' A crop distribution file is required because every successful add ends in
		' AddNewStructureToCDSFile, which reads cdsfile.
		If cdsfile = "" Then 'there is not CDS file
			MyMsgBoxPrompt = "Error: An existing CDS file (crop distribution data) is required. Check that the RCU file points to a valid CDS file."
			MyMsgBoxStyle = MsgBoxStyle.Critical
			MyMsgBoxTitle = "Check RCU File"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Exit Sub
		End If
		
		' The edit button keeps ClimStaExists at 1 or more, but adding starts with ClimStaExists
		' at 0 and BlendStaCancel cleared before the dialog opens.
		ClimStaExists = 0
		BlendStaCancel = 0
		' The current row index is kept so the cancel paths can reselect it. SelectedIndices(0)
		' needs a selected row, which Load arranges by selecting the first item.
		temppos = ListView1.SelectedIndices(0)
		
		frmClimWts.ShowDialog()
		
		Select Case ExitFlagfrmClimWts
			Case 0 'cancel button selected
				Me.ListView1.Items(temppos).Selected = True
				ResetFormAfterListSelect()
				Exit Sub
			Case 1 'valid weighted average has been added
				CloseAsk_frmClimInfo = False
				' The structure file is rewritten in place with the new field before the crop
				' distribution file is extended. The save path closes this form, which is why
				' Me.Show follows further down.
				SaveClimateInfoFormData(False, True)
				AddNewStructureToCDSFile(False)

				MyMsgBoxPrompt = "Note: The new field has been added to the current StateCU structure and crop distribution input files.  The following form allows you to edit the crop distribution data for the new field."
				MyMsgBoxStyle = MsgBoxStyle.Information
				MyMsgBoxTitle = "StateCU"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

				' selid2 points at the last structure entry (index NumStr), the one just written,
				' so frmCDS2 opens on it.
				selid2 = NumStr
				iclim = 0
				ClimStaExists = 1
				frmCDS2.ShowDialog()
				
                Me.Show()
                ' Load lists fields with no station of the same ID after all stations, in
                ' structure order. The last row is therefore where a newly added field without a
                ' matching station appears.
                Me.ListView1.Items(Me.ListView1.Items.Count - 1).Selected = True
				ResetFormAfterListSelect()
				Exit Sub
			Case 2 'frmClimInfo is open and structure (and CDS) files are already open 
			Case Else
				Exit Sub
		End Select

		' The save-as path for result 2. ExitFlagCreateStructureFile is preset to True, and
		' SaveClimateInfoFormData(True, True) asks for a new structure file name. A cancelled
		' dialog or a write error leaves the flag False.
		CloseAsk_frmClimInfo = False
        'createfile chosen
		ExitFlagCreateStructureFile = True
		SaveClimateInfoFormData(True, True)
		If ExitFlagCreateStructureFile Then 
			' With True, the new crop distribution file takes the base name of the new structure
			' file with a "cds" extension.
			AddNewStructureToCDSFile(True)

			MyMsgBoxPrompt = "Note: The new field has been added to the new StateCU structure file that was specified.  Also, a new crop distribution input file was created with the same base name as the structure file that also includes the new field.  The following form allows you to edit the crop distribution data for the new field."
			MyMsgBoxStyle = MsgBoxStyle.Information
			MyMsgBoxTitle = "StateCU"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

			selid2 = NumStr
			iclim = 0
			ClimStaExists = 1
            frmCDS2.ShowDialog()

            Me.Show()
            Me.ListView1.Items(Me.ListView1.Items.Count - 1).Selected = True
            ResetFormAfterListSelect()

        Else
			' When the save-as is abandoned, every structure array slot of the last entry and its
			' five weighting slots are blanked, and NumStr is reduced. For example, NumStr 12
			' becomes 11 and entry 12 is left empty.
			StrID(NumStr) = ""
			StrName(NumStr) = ""
			StrLoc1(NumStr) = ""
			StrLoc2(NumStr) = ""
			StrLat(NumStr) = ""
			StrElev(NumStr) = ""
			NumWts(NumStr) = ""
			StrSoil(NumStr) = ""
			For I = 1 To 5 'up to 5 weighted stations allowed
				WtdClimID(NumStr, I) = ""
				TmpWt(NumStr, I) = ""
				PptWt(NumStr, I) = ""
				OroTmpAdj(NumStr, I) = ""
				OroPptAdj(NumStr, I) = ""
			Next I
			NumStr = NumStr - 1
            Me.ListView1.Items(temppos).Selected = True
            ResetFormAfterListSelect()
        End If

    End Sub
	
	''' <summary>
	''' Rewrites the crop distribution file with one more structure, the field at index NumStr. The
	''' source is copied line by line to a scratch file named temporar, and the target is deleted
	''' and recreated. The scratch copy is then read back: leading '#' lines and the year header
	''' pass through, and each year's records are copied. After each year's records, a record for
	''' the new field is added with 1.000 and a single crop line. With PromptForNewFileName the
	''' target name comes from strFile; otherwise cdsfile is overwritten.
	''' </summary>
	Public Sub AddNewStructureToCDSFile(ByRef PromptForNewFileName As Boolean)
		'PURPOSE: copy structure info to old crop file and adds a new structure
		'SPECIAL REQUIREMENTS: None
		Dim OldCDSfile As String
		Dim targetid As Short
		Dim C, NumStructures As Short
		Dim DayofYear, CurrYear, LastYear As Short
		Dim FirstOfTwoRows As Boolean
		Dim SS As String
		Dim CropName As String
		Dim OldCropName As String
		Dim tempstring As String
		Dim stationID As String
		Dim CurrNumIrrig As Short
		Dim tVal As String
		Dim tValID As String
		Dim tVal3 As String
		Dim tVal4 As String
		
		If PromptForNewFileName Then 
			' Worked example: strFile "basin.str" loses its last three characters to give "basin."
			' and gains "cds", giving "basin.cds".
			OldCDSfile = Mid(strFile, 1, Len(strFile) - 3) & "cds"
		Else
			OldCDSfile = cdsfile
		End If
		
        ' The scratch name is relative, so the file lands in the current directory. Any copy left
        ' from an earlier run is deleted first.
        If Dir("temporar") <> "" Then
            Kill("temporar")
        End If

        ' File numbers 1 and 2 are the same ones CreateClimateStationFile and CreateStructureFile
        ' use, and each of those closes both before opening its own files.
        FileOpen(2, "temporar", OpenMode.Output) 'we need to write a file that has the correct format for this version of StateCU

        FileOpen(1, cdsfile, OpenMode.Input)
		
		Do While Not EOF(1)
			tempstring = LineInput(1)
			PrintLine(2, tempstring)
		Loop 
		FileClose(2)
		FileClose(1)
		
		' cdsfile now names the target. The header line written below and any later save therefore
		' refer to the new file rather than the one just read.
		cdsfile = OldCDSfile
        If Dir(cdsfile) <> "" Then
			Kill(cdsfile)
		End If

        FileOpen(1, cdsfile, OpenMode.Output) 'we now write to a validated CDS file not the OLD cds file
        FileOpen(2, "temporar", OpenMode.Input)

        ' Two new comment lines go in front of the copied '#' block. They name the target file
        ' because cdsfile was already reassigned.
        PrintLine(1, "#Modified from " & cdsfile & " by the StateCU interface - added new structure.")
        PrintLine(1, "# --------------------------------------------------------------------------")

        'SKIP over the first comments
        tempstring = LineInput(2)
		' The loop ends on the first line that does not start with '#', which is taken as the year
		' header. A file made only of comment lines would make LineInput read past the end and
		' raise an error.
		Do While Mid(tempstring, 1, 1) = "#"
			PrintLine(1, tempstring)
			tempstring = LineInput(2)
		Loop 

		'header record with the first and last year
		SS = tempstring
		' The first token of the header is kept in targetid as the first year, and the second in
		' LastYear as the last year.
		tVal = GetFirstParameterFromString(SS)
		tValID = GetFirstParameterFromString(SS)
		tVal3 = GetFirstParameterFromString(SS)
        targetid = Val(tVal)
        LastYear = Val(tValID)
        PrintLine(1, tempstring)

        'copy the records of the first year and find the crop types used there
        NumStructures = 0
        CropName = ""
		OldCropName = ""
		' Each structure record holds a year, a structure ID, one more value and the number of
		' crop lines that follow, as the inline comments mark.
		tempstring = LineInput(2)
		SS = tempstring
		tVal = GetFirstParameterFromString(SS) 'year
		tValID = GetFirstParameterFromString(SS) 'structure id
		tVal3 = GetFirstParameterFromString(SS)
		tVal4 = GetFirstParameterFromString(SS) 'number of crops
		DayofYear = Val(tVal)
		stationID = tValID
		CurrNumIrrig = Val(tVal4)

		' Records are copied while their year equals the first year, so NumStructures ends as the
		' count of structures in that year. The loop leaves tempstring holding the first record of
		' the second year, already parsed.
		Do While DayofYear = targetid
			NumStructures = NumStructures + 1
			PrintLine(1, tempstring)
			For I = 1 To CurrNumIrrig
				tempstring = LineInput(2)
				SS = tempstring
				tVal = GetFirstParameterFromString(SS) 'crop name
				' OldCropName keeps the very first crop name in the file as a fallback.
				If OldCropName = "" Then 'only one crop name is needed - here we pick and use the first one
					OldCropName = tVal
				End If
				tValID = GetFirstParameterFromString(SS)
				tVal3 = GetFirstParameterFromString(SS)
				'make sure the crop type we take has the climate station selected
				If stationID = Trim(WtdClimID(NumStr, 1)) Then CropName = tVal
				PrintLine(1, tempstring)
			Next I
			tempstring = LineInput(2)
			SS = tempstring
			tVal = GetFirstParameterFromString(SS)
			tValID = GetFirstParameterFromString(SS)
			tVal3 = GetFirstParameterFromString(SS)
			tVal4 = GetFirstParameterFromString(SS)
			DayofYear = Val(tVal)
			stationID = tValID
			CurrNumIrrig = Val(tVal4)
		Loop

        ' If no structure matches that station, the first crop in the file is used.
        If CropName = "" Then
            CropName = OldCropName
        End If

        ' Fixed-width record for the first year: the year as four digits, a space, the ID padded
        ' to 30, then "1.000" and "1", each right-aligned in 10 columns. Year 1950 with ID "F1"
        ' gives "1950 F1", 28 spaces, five spaces and "1.000", then nine spaces and "1". An ID
        ' longer than 30 characters gives Space a negative count, which raises an error.
        PrintLine(1, VB6.Format(targetid, "0000") & Space(1) & StrID(NumStr) & Space(30 - Len(StrID(NumStr))) & Space(10 - Len(VB6.Format(1.0#, "0.000"))) & VB6.Format(1.0#, "0.000") & Space(10 - Len(VB6.Format(1, "0"))) & VB6.Format(1, "0"))

        ' The crop line is indented five spaces and padded to 30 like the ID, followed by two
        ' values of 1.000, each right-aligned in 10 columns. A crop name over 30 characters would
        ' also make Space raise an error.
        PrintLine(1, Space(5) & CropName & Space(30 - Len(CropName)) & Space(10 - Len(VB6.Format(1.0#, "0.000"))) & VB6.Format(1.0#, "0.000") & Space(10 - Len(VB6.Format(1.0#, "0.000"))) & VB6.Format(1.0#, "0.000"))


        ' FirstOfTwoRows lets the first pass print the record already held in tempstring instead
        ' of reading a new one. After that every record is read and parsed here, which keeps
        ' CurrNumIrrig in step with its crop lines.
        FirstOfTwoRows = True
		' Each later year is expected to list as many structures as the first. For years 1950 to
		' 1952 with three structures, 1951 and 1952 each copy three records with their crop lines
		' and then get the new field's two lines.
		For CurrYear = targetid + 1 To LastYear
            For C = 1 To NumStructures
                If FirstOfTwoRows Then
                    PrintLine(1, tempstring)
                    FirstOfTwoRows = False
                Else
                    tempstring = LineInput(2)
                    SS = tempstring
                    tVal = GetFirstParameterFromString(SS)
                    tValID = GetFirstParameterFromString(SS)
                    tVal3 = GetFirstParameterFromString(SS)
                    tVal4 = GetFirstParameterFromString(SS)
                    DayofYear = Val(tVal)
                    stationID = tValID
                    CurrNumIrrig = Val(tVal4)
                    PrintLine(1, tempstring)
                End If

                For I = 1 To CurrNumIrrig
                    tempstring = LineInput(2)
                    PrintLine(1, tempstring)
                Next I
            Next C
            PrintLine(1, VB6.Format(CurrYear, "0000") & Space(1) & StrID(NumStr) & Space(30 - Len(StrID(NumStr))) & Space(10 - Len(VB6.Format(1.0#, "0.000"))) & VB6.Format(1.0#, "0.000") & Space(10 - Len(VB6.Format(1, "0"))) & VB6.Format(1, "0"))
            PrintLine(1, Space(5) & CropName & Space(30 - Len(CropName)) & Space(10 - Len(VB6.Format(1.0#, "0.000"))) & VB6.Format(1.0#, "0.000") & Space(10 - Len(VB6.Format(1.0#, "0.000"))) & VB6.Format(1.0#, "0.000"))
        Next CurrYear
		FileClose(2)
		FileClose(1)
		
		
		'IF WE OPENED A NEW RCU FILE FROM EVERY CHANGE... WE WILL NEED TO RE-SET IT BACK TO THE ONE THAT IS NOT SAVED.
		If PromptForNewFileName Then 'modify RCU to point to new CDS file
			Dim scenn As String
			scenn = rcufile
			Save(scenn)
			rcufile = scenfull
			SaveRCUfile()
		End If
	End Sub
	
    ''' <summary>
    ''' Lets the user change the weights and orographic adjustments of the selected field in
    ''' frmClimWts. Latitude and elevation are kept in tmpLat and tmpElev before the dialog so a
    ''' cancel can restore the boxes. Result 1 saves the structure file in place and result 2 asks
    ''' for a new name. Both first copy StrLat and StrElev into the boxes, because the save reads
    ''' the boxes back into those arrays and would otherwise overwrite them with the older box text.
    ''' </summary>
    Private Sub EditWeightedStationButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditWeightedStationButton.Click
        'PURPOSE: Opens the window for the user to change station weights/oros for a field
        'SPECIAL REQUIREMENTS: None
        On Error GoTo WeightedStationErr
        Dim temppos As Short

        'find out which field is currently selected
        temppos = ListView1.SelectedIndices(0)

        ' ClimStaExists is raised to 1 only if it was 0. A value of 2 from a station selection is
        ' kept.
        If ClimStaExists = 0 Then ClimStaExists = 1
        BlendStaCancel = 0

        tmpLat = txtLatitude.Text
        tmpElev = txtElevation.Text

        ' A row with no structure entry (selid2 0) has no weighting, so nothing happens. The
        ' button is enabled only for fields with no station of the same ID, so the save below
        ' takes the field branch.
        If selid2 = 0 Then
            Exit Sub
        End If

        frmClimWts.ShowDialog()

        Select Case ExitFlagfrmClimWts
            Case 0 'cancel button selected
                txtLatitude.Text = tmpLat
                txtElevation.Text = tmpElev
                Me.Show()
                Me.ListView1.Items(temppos).Selected = True
                ResetFormAfterListSelect()
            Case 1 'valid weighted average has been added
                txtLatitude.Text = StrLat(selid2)
                txtElevation.Text = StrElev(selid2)
                CloseAsk_frmClimInfo = False
                SaveClimateInfoFormData(False, False)

                Me.Show()
                Me.ListView1.Items(temppos).Selected = True
                ResetFormAfterListSelect()
            Case 2
                txtLatitude.Text = StrLat(selid2)
                txtElevation.Text = StrElev(selid2)
                CloseAsk_frmClimInfo = False
                SaveClimateInfoFormData(True, False)


                Me.Show()
                Me.ListView1.Items(temppos).Selected = True
                ResetFormAfterListSelect()
            Case Else
                Exit Sub
        End Select
        Exit Sub

WeightedStationErr:
        If Err.Number = 32755 Then 'cancel pressed
            Exit Sub
        ElseIf Err.Number > 0 Then 'unknown error
            MsgBox(Err.Description)
            Exit Sub
        End If
    End Sub
	
	''' <summary>
	''' Enabled only when the selected row matches a structure entry (selid2 above 0).
	''' </summary>
	Private Sub EditCropTypesButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EditCropTypesButton.Click
		'PURPOSE: edits the crop types associated with the selected station
		'SPECIAL REQUIREMENTS: None
        frmCDS2.ShowDialog()
    End Sub
	
	''' <summary>
	''' Enabled only under ioption 1 when idcodet is positive for the selected station.
	''' </summary>
	Private Sub ViewMonthlyTempButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewMonthlyTempButton.Click
		'PURPOSE: views monthly temperature data
		'SPECIAL REQUIREMENTS: None
		frmTemp2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Enabled only under ioption 1 when idcodep is positive for the selected station.
	''' </summary>
	Private Sub ViewMonthlyPrecipButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewMonthlyPrecipButton.Click
		'PURPOSE: views monthly precipitation
		'SPECIAL REQUIREMENTS: None
		frmPrecip2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Enabled when idcodef is positive for the selected station, under ioption 1 as well as 3, 4
	''' and 5.
	''' </summary>
	Private Sub ViewAnnualFrostDateButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ViewAnnualFrostDateButton.Click
		'PURPOSE: allows user to view annual frost date data
		'SPECIAL REQUIREMENTS: None
		frmFrost2.ShowDialog()
	End Sub
	
	''' <summary>
	''' Resets the shared selection and rebuilds the list each time the form loads. selid2 is
	''' cleared only in structure mode. CloseAsk_frmClimInfo is set back to True so that a close
	''' started by the user prompts again.
	''' </summary>
	Private Sub frmClimInfo_Alternative_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		selid = 0
		If iclim = 0 Then
			selid2 = 0
		End If
		
		CloseAsk_frmClimInfo = True
		ComingFromCropDist = False
		
		'disable save if a file that's ending in ".##" has been opened
		ReserveCheck(clifile)
		' When ReserveCheck leaves flgFN at 1, File/Save stays disabled for this load, so only
		' Save As can write.
		If flgFN = 1 Then
			mnuSave.Enabled = False
		End If
		
		Dim ListCount As Short
        With ListView1
            .Clear()
            .View = System.Windows.Forms.View.Details
            .LabelEdit = False
            .AllowColumnReorder = True
            .CheckBoxes = False
            .MultiSelect = False
            .FullRowSelect = True
            .GridLines = True
            .Sorting = System.Windows.Forms.SortOrder.None
            .HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
            ' The Scenario column exists only in structure mode. There, stations found in the
            ' structure arrays get '+' and fields get '*'.
            .Columns.Add("Name", 210, System.Windows.Forms.HorizontalAlignment.Center)
            .Columns.Add("ID", 90, System.Windows.Forms.HorizontalAlignment.Center)
            If iclim = 0 Then
                .Columns.Add("Scenario", 65, System.Windows.Forms.HorizontalAlignment.Center)
            End If
        End With

        ListCount = 0
		' Each station row's Tag holds its 1-based array index. Its second column holds the ID
		' that ResetFormAfterListSelect later matches against StaID and StrID.
		For I = 1 To NumSta
            ListView1.Items.Add(StaName(I)) 'add station name to list tab#1
            ListView1.Items(I - 1).Tag = I
            ListView1.Items(I - 1).SubItems.Add(StaID(I)) 'add station ID (code name) to list tab#2
            'mark a station if it is included in the scenario
            If iclim = 0 Then
				For J = 1 To NumStr
					' A station is marked '+' when its ID equals a structure ID exactly, with no
					' trimming.
					If StaID(I) = StrID(J) Then
						ListView1.Items(I - 1).SubItems.Add("+")
					End If
				Next J
			End If
			If idcodet(I) > 0 Then bDataFlag(I, 1) = True
		Next I
		If iclim = 0 Then
			Label11.Text = "Select a climate station or field location:"
			' The list ends just above Frame3 (about 194 pixels at 96 dpi); below, with Frame3
			' hidden, it ends just above Frame1. Measured from the frames, as the form's font
			' scaled them.
			ListView1.Height = Frame3.Top - ListView1.Top - 6
			txtCounty.Enabled = False
			txtHuc.Enabled = False
			txtLatitude.Enabled = False
			txtElevation.Enabled = False
			txtInstrHt1.Enabled = False
			txtInstrHt2.Enabled = False
			Frame3.Visible = True
			AddWeightedStationButton.Visible = True
			EditWeightedStationButton.Visible = True
			EditCropTypesButton.Visible = True
			' Fields whose ID matches no station get rows after all stations, and J carries on the
			' count so the Tags keep increasing. With NumSta 4 and NumStr 3, where one structure
			' ID equals a station ID, the other two fields become the fifth and sixth rows with
			' Tags 5 and 6.
			J = NumSta
			For I = 1 To NumStr
				L = 0
				For K = 1 To NumSta
					If StrID(I) = StaID(K) Then
						L = 1
						Exit For
					End If
				Next K
				If L = 0 Then
					J = J + 1
					ListView1.Items.Add(StrName(I))
					ListView1.Items(J - 1).Tag = J
					ListView1.Items(J - 1).SubItems.Add(StrID(I))
					ListView1.Items(J - 1).SubItems.Add("*")
				End If
			Next I
            ' The add and edit buttons start disabled. Selecting any row in structure mode enables
            ' Add, and Edit only for a field without a station.
            Me.AddWeightedStationButton.Enabled = False
            Me.EditWeightedStationButton.Enabled = False

        Else
			Label11.Text = "Select a climate station:"
			Frame3.Visible = False
			AddWeightedStationButton.Visible = False
			EditWeightedStationButton.Visible = False
			EditCropTypesButton.Visible = False
			ListView1.Height = Frame1.Top - ListView1.Top - 6
		End If
		
		' All boxes and data buttons start disabled. The selection made at the end of Load enables
		' the ones the first row allows.
		txtCounty.Enabled = False
		txtHuc.Enabled = False
		txtLatitude.Enabled = False
		txtElevation.Enabled = False
		txtInstrHt1.Enabled = False
		txtInstrHt2.Enabled = False
		EditCropTypesButton.Enabled = False
		ViewMonthlyTempButton.Enabled = False
		ViewMonthlyPrecipButton.Enabled = False
		ViewAnnualFrostDateButton.Enabled = False
		ViewDailyMaxTempButton.Enabled = False
		ViewDailyMinTempButton.Enabled = False
		ViewDailyPrecipButton.Enabled = False
		ViewDailyWindSpeedButton.Enabled = False
		ViewDailySolarRadButton.Enabled = False
		ViewDailyVaporPressButton.Enabled = False
		
		' ClimStaExists stays 0 until ResetFormAfterListSelect runs and sets it to 1, or to 2 for
		' a station that is also in the structure list.
		ClimStaExists = 0
		BlendStaCancel = 0
		
        ListView1.Focus()
        ' At least one station or field is needed here, since Items(0) on an empty list raises an
        ' error.
        ListView1.Items(0).Selected = True
        ResetFormAfterListSelect()

    End Sub
	
	''' <summary>
	''' Forwards key-up to the same selection refresh as the Click and KeyUp handlers further down.
	''' </summary>
	Private Sub ListView1_KeyUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.ListViewEvents_KeyUpEvent)
		ResetFormAfterListSelect()
	End Sub
	
	Private Sub ListView1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		ResetFormAfterListSelect()
    End Sub
	
	''' <summary>
	''' Maps the selected row back to the arrays and refreshes the form from them. The ID column is
	''' compared with every StaID and, in structure mode, every StrID; the last equal entry wins,
	''' and selid or selid2 stays 0 when nothing matches. Structure mode then has four cases. A
	''' field with no station gives ClimStaExists 1 with the climate buttons off. A station also in
	''' the structure list gives ClimStaExists 2. There is also a station only, and no match at all,
	''' which clears the boxes.
	''' </summary>
	Private Sub ResetFormAfterListSelect()
		'PURPOSE: what to do after the user clicks on a station/field
		'SPECIAL REQUIREMENTS: None
		
		On Error GoTo Err_Renamed
		ClimStaExists = 1
		selid = 0
		selid2 = 0
		For I = 1 To NumSta
			' With no row selected, SelectedItems(0) raises an error, which the handler at the end
			' of this method reports.
			If StaID(I) = ListView1.SelectedItems(0).SubItems(1).Text Then
				selid = I
			End If
		Next I
		
		Select Case iclim
			Case 0
				selid2 = 0
				For I = 1 To NumStr
					If StrID(I) = ListView1.SelectedItems(0).SubItems(1).Text Then selid2 = I
				Next I
				' Add is enabled for any row in structure mode. Instrument heights start disabled
				' and are enabled again below only for the daily options.
				AddWeightedStationButton.Enabled = True
				txtCounty.Enabled = True
				txtHuc.Enabled = True
				txtLatitude.Enabled = True
				txtElevation.Enabled = True
				txtInstrHt1.Enabled = False
				txtInstrHt2.Enabled = False
				If selid2 > 0 Then
					EditCropTypesButton.Enabled = True
					If selid = 0 Then
						ClimStaExists = 1
						EditWeightedStationButton.Enabled = True
						Frame2.Text = "Field Data"
						lblID.Text = Trim(StrID(selid2))
						lblName.Text = Trim(StrName(selid2))
						txtCounty.Text = Trim(StrLoc1(selid2))
						txtHuc.Text = Trim(StrLoc2(selid2))
						txtLatitude.Text = Trim(StrLat(selid2))
						txtElevation.Text = Trim(StrElev(selid2))
						txtInstrHt1.Text = "NA"
						txtInstrHt2.Text = "NA"
						ViewMonthlyTempButton.Enabled = False
						ViewMonthlyPrecipButton.Enabled = False
						ViewAnnualFrostDateButton.Enabled = False
						ViewDailyMaxTempButton.Enabled = False
						ViewDailyMinTempButton.Enabled = False
						ViewDailyPrecipButton.Enabled = False
						ViewDailyWindSpeedButton.Enabled = False
						ViewDailySolarRadButton.Enabled = False
						ViewDailyVaporPressButton.Enabled = False
					Else
						ClimStaExists = 2
						EditWeightedStationButton.Enabled = False
						Frame2.Text = "Climate Station Data"
						lblID.Text = Trim(StaID(selid))
						lblName.Text = Trim(StaName(selid))
						txtCounty.Text = Trim(StaLoc1(selid))
						txtHuc.Text = Trim(StaLoc2(selid))
						' A stored latitude of "-999" is shown as an empty box.
						If (Trim(StaLat(selid)) = "-999") Then
							txtLatitude.Text = ""
						Else
							txtLatitude.Text = Trim(StaLat(selid))
						End If
						txtElevation.Text = Trim(StaElev(selid))
						' Instrument heights show "NA" under ioption 1 and become editable under
						' 3, 4 and 5.
						Select Case ioption
							Case 1
								txtInstrHt1.Text = "NA"
								txtInstrHt2.Text = "NA"
							Case 3, 4, 5
								txtInstrHt1.Enabled = True
								txtInstrHt2.Enabled = True
								txtInstrHt1.Text = Trim(StaHt1(selid))
								txtInstrHt2.Text = Trim(StaHt2(selid))
						End Select
						
						' Every data button is switched off before those with a positive code for
						' this station are switched back on. No button stays enabled from the
						' previous selection.
						ViewMonthlyTempButton.Enabled = False
						ViewMonthlyPrecipButton.Enabled = False
						ViewAnnualFrostDateButton.Enabled = False
						ViewDailyMaxTempButton.Enabled = False
						ViewDailyMinTempButton.Enabled = False
						ViewDailyPrecipButton.Enabled = False
						ViewDailyWindSpeedButton.Enabled = False
						ViewDailySolarRadButton.Enabled = False
						ViewDailyVaporPressButton.Enabled = False
						Select Case ioption
							Case 1 'only monthly data is available
								If idcodet(selid) > 0 Then ViewMonthlyTempButton.Enabled = True
								If idcodep(selid) > 0 Then ViewMonthlyPrecipButton.Enabled = True
								If idcodef(selid) > 0 Then ViewAnnualFrostDateButton.Enabled = True
							Case 3, 4, 5
								If idcodef(selid) > 0 Then ViewAnnualFrostDateButton.Enabled = True
								If idcodetmx(selid) > 0 Then ViewDailyMaxTempButton.Enabled = True
								If idcodetmn(selid) > 0 Then ViewDailyMinTempButton.Enabled = True
								If idcodepdy(selid) > 0 Then ViewDailyPrecipButton.Enabled = True
								If idcodewnd(selid) > 0 Then ViewDailyWindSpeedButton.Enabled = True
								If idcodesol(selid) > 0 Then ViewDailySolarRadButton.Enabled = True
								If idcodevap(selid) > 0 Then ViewDailyVaporPressButton.Enabled = True
						End Select
					End If
				Else
					EditCropTypesButton.Enabled = False
					' Neither array has the selected ID, so the boxes are cleared and disabled
					' before the message.
					If selid = 0 Then
						Frame2.Text = "Climate Station Data"
						lblID.Text = ""
						lblName.Text = ""
						txtCounty.Enabled = False
						txtHuc.Enabled = False
						txtLatitude.Enabled = False
						txtElevation.Enabled = False
						txtInstrHt1.Enabled = False
						txtInstrHt2.Enabled = False
						txtCounty.Text = ""
						txtHuc.Text = ""
						txtLatitude.Text = ""
						txtElevation.Text = ""
						txtInstrHt1.Text = ""
						txtInstrHt2.Text = ""
						MsgBox("Error. Illegal selection.")
					Else
						Frame2.Text = "Climate Station Data"
						lblID.Text = Trim(StaID(selid))
						lblName.Text = Trim(StaName(selid))
						txtCounty.Text = Trim(StaLoc1(selid))
						txtHuc.Text = Trim(StaLoc2(selid))
						If (Trim(StaLat(selid)) = "-999") Then
							txtLatitude.Text = ""
						Else
							txtLatitude.Text = Trim(StaLat(selid))
						End If
						txtElevation.Text = Trim(StaElev(selid))
						Select Case ioption
							Case 1
								txtInstrHt1.Text = "NA"
								txtInstrHt2.Text = "NA"
							Case 3, 4, 5
								txtInstrHt1.Enabled = True
								txtInstrHt2.Enabled = True
								txtInstrHt1.Text = Trim(StaHt1(selid))
								txtInstrHt2.Text = Trim(StaHt2(selid))
						End Select
						
						ViewMonthlyTempButton.Enabled = False
						ViewMonthlyPrecipButton.Enabled = False
						ViewAnnualFrostDateButton.Enabled = False
						ViewDailyMaxTempButton.Enabled = False
						ViewDailyMinTempButton.Enabled = False
						ViewDailyPrecipButton.Enabled = False
						ViewDailyWindSpeedButton.Enabled = False
						ViewDailySolarRadButton.Enabled = False
						ViewDailyVaporPressButton.Enabled = False
						Select Case ioption
							Case 1 'only monthly data is available
								If idcodet(selid) > 0 Then ViewMonthlyTempButton.Enabled = True
								If idcodep(selid) > 0 Then ViewMonthlyPrecipButton.Enabled = True
								If idcodef(selid) > 0 Then ViewAnnualFrostDateButton.Enabled = True
							Case 3, 4, 5
								If idcodef(selid) > 0 Then ViewAnnualFrostDateButton.Enabled = True
								If idcodetmx(selid) > 0 Then ViewDailyMaxTempButton.Enabled = True
								If idcodetmn(selid) > 0 Then ViewDailyMinTempButton.Enabled = True
								If idcodepdy(selid) > 0 Then ViewDailyPrecipButton.Enabled = True
								If idcodewnd(selid) > 0 Then ViewDailyWindSpeedButton.Enabled = True
								If idcodesol(selid) > 0 Then ViewDailySolarRadButton.Enabled = True
								If idcodevap(selid) > 0 Then ViewDailyVaporPressButton.Enabled = True
						End Select
					End If
				End If
				
			' In this mode the list holds only stations, so every location box is editable and the
			' same data-code rules enable the buttons.
			Case 1
				Frame2.Text = "Climate Station Data"
				lblID.Text = Trim(StaID(selid))
				lblName.Text = Trim(StaName(selid))
				txtCounty.Enabled = True
				txtCounty.Text = Trim(StaLoc1(selid))
				txtHuc.Enabled = True
				txtHuc.Text = Trim(StaLoc2(selid))
				txtLatitude.Enabled = True
				If (Trim(StaLat(selid)) = "-999") Then
					txtLatitude.Text = ""
				Else
					txtLatitude.Text = Trim(StaLat(selid))
				End If
				txtElevation.Enabled = True
				txtElevation.Text = Trim(StaElev(selid))
				Select Case ioption
					Case 1
						txtInstrHt1.Enabled = False
						txtInstrHt1.Text = "NA"
						txtInstrHt2.Enabled = False
						txtInstrHt2.Text = "NA"
					Case 3, 4, 5
						txtInstrHt1.Enabled = True
						txtInstrHt1.Text = Trim(StaHt1(selid))
						txtInstrHt2.Enabled = True
						txtInstrHt2.Text = Trim(StaHt2(selid))
				End Select

				ViewMonthlyTempButton.Enabled = False
				ViewMonthlyPrecipButton.Enabled = False
				ViewAnnualFrostDateButton.Enabled = False
				ViewDailyMaxTempButton.Enabled = False
				ViewDailyMinTempButton.Enabled = False
				ViewDailyPrecipButton.Enabled = False
				ViewDailyWindSpeedButton.Enabled = False
				ViewDailySolarRadButton.Enabled = False
				ViewDailyVaporPressButton.Enabled = False
				Select Case ioption
					Case 1 'only monthly data is available
						If idcodet(selid) > 0 Then ViewMonthlyTempButton.Enabled = True
						If idcodep(selid) > 0 Then ViewMonthlyPrecipButton.Enabled = True
						If idcodef(selid) > 0 Then ViewAnnualFrostDateButton.Enabled = True
					Case 3, 4, 5
						If idcodef(selid) > 0 Then ViewAnnualFrostDateButton.Enabled = True
						If idcodetmx(selid) > 0 Then ViewDailyMaxTempButton.Enabled = True
						If idcodetmn(selid) > 0 Then ViewDailyMinTempButton.Enabled = True
						If idcodepdy(selid) > 0 Then ViewDailyPrecipButton.Enabled = True
						If idcodewnd(selid) > 0 Then ViewDailyWindSpeedButton.Enabled = True
						If idcodesol(selid) > 0 Then ViewDailySolarRadButton.Enabled = True
						If idcodevap(selid) > 0 Then ViewDailyVaporPressButton.Enabled = True
				End Select
		End Select
		
		Exit Sub
		
Err_Renamed: 
		If Err.Number = 32755 Then 'cancel pressed
			Exit Sub
		ElseIf Err.Number > 0 Then 'unknown error
			MsgBox(Err.Description)
			Exit Sub
		End If
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        'PURPOSE: Closes the form
        'SPECIAL REQUIREMENTS: None
        Me.Close()
    End Sub
	
    ''' <summary>
    ''' In structure mode the info window gets both the climate station file and the structure file,
    ''' on separate lines.
    ''' </summary>
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        'PURPOSE: Shows the current input file window
        'SPECIAL REQUIREMENTS: None
        If iclim = 0 Then
            InpFile1 = clifile & vbNewLine & strFile
        Else
            InpFile1 = clifile
        End If
        frmInputFileInfo.Show()
    End Sub
	
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		PrintForm1.Print()
    End Sub
	
	''' <summary>
	''' Saves in place. SaveClimateInfoFormData closes the form when it succeeds, so the form is
	''' shown again and the row remembered beforehand is reselected, which refreshes the boxes from
	''' the updated arrays.
	''' </summary>
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		Dim tempvar As Short
		tempvar = ListView1.SelectedIndices(0)
		itsaved = True
		SaveClimateInfoFormData(False, False)
        Me.Show()
		ListView1.Items(tempvar).Selected = True
		ResetFormAfterListSelect()
	End Sub
	
    ''' <summary>
    ''' Works like Save but asks for a new file name, and frmScenSave also opens after a successful
    ''' write.
    ''' </summary>
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        Dim tempvar As Short
        tempvar = ListView1.SelectedIndices(0)
        SaveClimateInfoFormData(True, False)
        Me.Show()
        ListView1.Items(tempvar).Selected = True
        ResetFormAfterListSelect()
    End Sub
	
	''' <summary>
	''' Writes the boxes for the current selection into the global arrays and regenerates one file.
	''' AddedNewStation skips the boxes and only rewrites the structure file. Otherwise, structure
	''' mode saves a selected station (selid &gt; 0) to the climate station file, or else a field to
	''' the structure file; the other mode requires a station. On success scenfl records which file
	''' was written, CloseAsk_frmClimInfo is cleared, the form closes, and with PromptForNewFileName
	''' frmScenSave opens.
	''' </summary>
	Private Sub SaveClimateInfoFormData(ByRef PromptForNewFileName As Boolean, ByRef AddedNewStation As Boolean)
		'PURPOSE: Saves the data for the selected climate station/field in the form (saves climate station/structure file)
		'SPECIAL REQUIREMENTS: None
        Dim TempStr As String
        On Error GoTo SEE_
        If iclim = 0 Then
            If AddedNewStation Then 'create a new structure file
                CreateStructureFile(PromptForNewFileName)
                If ExitFlagCreateStructureFile = False Then
                    Exit Sub
                End If
                scenfl = strFile
            Else
                If selid > 0 Then
                    TempStr = txtCounty.Text
                    ' Pads the county to 20 characters. "Weld" (4 characters) gets 16 spaces as J
                    ' runs from 4 to 19. Text of 20 or more characters is kept as typed and never
                    ' cut.
                    For J = Len(txtCounty.Text) To 19
                        TempStr = TempStr & " "
                    Next J
                    StaLoc1(selid) = TempStr
                    TempStr = txtHuc.Text
                    ' HUC is padded the same way to 8 characters, and latitude to 6.
                    For J = Len(txtHuc.Text) To 7
                        TempStr = TempStr & " "
                    Next J
                    StaLoc2(selid) = TempStr
                    TempStr = txtLatitude.Text
                    For J = Len(txtLatitude.Text) To 5
                        TempStr = TempStr & " "
                    Next J
                    StaLat(selid) = TempStr
                    ' Elevation is normalized before padding. Val drops anything after the number,
                    ' Str adds a leading space for non-negative values, and left padding brings it
                    ' to 9: "5280" becomes " 5280" and then "     5280".
                    TempStr = CStr(Val(txtElevation.Text))
                    TempStr = Str(CDbl(TempStr))
                    For J = Len(TempStr) To 8
                        TempStr = " " & TempStr
                    Next J
                    StaElev(selid) = TempStr
                    Select Case ioption
                        Case 1, 2 'do nothing

                        Case 3, 4, 5
                            ' Heights are formatted "###.00" and right-aligned in 6: 2 becomes
                            ' "2.00" with two leading spaces, and 0 becomes ".00" with three. The
                            ' validators limit heights to 0 to 100, which keeps the text within 6
                            ' characters.
                            StaHt1(selid) = Space(6 - Len(VB6.Format(Val(txtInstrHt1.Text), "###.00"))) & VB6.Format(Val(txtInstrHt1.Text), "###.00")
                            StaHt2(selid) = Space(6 - Len(VB6.Format(Val(txtInstrHt2.Text), "###.00"))) & VB6.Format(Val(txtInstrHt2.Text), "###.00")
                    End Select

                    ' A station selected in structure mode still rewrites the climate station
                    ' file, not the structure file.
                    CreateClimateStationFile(PromptForNewFileName)
                    If ExitFlagCreateClimateStationFile = False Then
                        Exit Sub
                    End If
                    scenfl = clifile
                ElseIf selid2 > 0 Then 'field location does not have a climate station data - store it
                    TempStr = txtCounty.Text
                    For J = Len(txtCounty.Text) To 19
                        TempStr = TempStr & " "
                    Next J
                    StrLoc1(selid2) = TempStr
                    TempStr = txtHuc.Text
                    For J = Len(txtHuc.Text) To 7
                        TempStr = TempStr & " "
                    Next J
                    StrLoc2(selid2) = TempStr
                    TempStr = txtLatitude.Text
                    For J = Len(txtLatitude.Text) To 5
                        TempStr = TempStr & " "
                    Next J
                    StrLat(selid2) = TempStr
                    TempStr = txtElevation.Text
                    For J = Len(txtElevation.Text) To 8
                        TempStr = " " & TempStr
                    Next J
                    StrElev(selid2) = TempStr

                    CreateStructureFile(PromptForNewFileName)
                    If ExitFlagCreateStructureFile = False Then
                        Exit Sub
                    End If
                    scenfl = strFile
                Else
                    MsgBox("Warning: No station or field is currently selected. Select and edit a station or field before saving data.", , )
                    Exit Sub
                End If
            End If
        Else
            If selid = 0 Then
                MsgBox("Warning: Currently selected station is not a valid climate station.  Select and edit a climate station before saving data.", , )
                Exit Sub
            End If
            TempStr = txtCounty.Text
            For J = Len(txtCounty.Text) To 19
                TempStr = TempStr & " "
            Next J
            StaLoc1(selid) = TempStr
            TempStr = txtHuc.Text
            For J = Len(txtHuc.Text) To 7
                TempStr = TempStr & " "
            Next J
            StaLoc2(selid) = TempStr
            TempStr = txtLatitude.Text
            For J = Len(txtLatitude.Text) To 5
                TempStr = TempStr & " "
            Next J
            StaLat(selid) = TempStr
            TempStr = CStr(Val(txtElevation.Text))
            TempStr = Str(CDbl(TempStr))
            For J = Len(TempStr) To 8
                TempStr = " " & TempStr
            Next J
            StaElev(selid) = TempStr
            Select Case ioption
                Case 1, 2 'do nothing

                Case 3, 4, 5
                    StaHt1(selid) = Space(6 - Len(VB6.Format(Val(txtInstrHt1.Text), "###.00"))) & VB6.Format(Val(txtInstrHt1.Text), "###.00")
                    StaHt2(selid) = Space(6 - Len(VB6.Format(Val(txtInstrHt2.Text), "###.00"))) & VB6.Format(Val(txtInstrHt2.Text), "###.00")
            End Select

            CreateClimateStationFile(PromptForNewFileName)
            If ExitFlagCreateClimateStationFile = False Then
                Exit Sub
            End If
            scenfl = clifile
        End If
        ' Reached only after a successful write. Clearing CloseAsk_frmClimInfo lets FormClosing
        ' close the helper windows without prompts.
        CloseAsk_frmClimInfo = False
        Me.Close()

        If PromptForNewFileName Then
            frmScenSave.ShowDialog()
        End If
        Exit Sub

SEE_:
        If Err.Number = 32755 Then 'cancel pressed
            Exit Sub
        ElseIf Err.Number > 0 Then 'unknown error
            MsgBox(Err.Description)
            Exit Sub
        End If
    End Sub
	
	''' <summary>
	''' Rewrites the whole climate station file from the station arrays. With PromptForNewFileName a
	''' save dialog repeats until flgFN, set by ReserveCheck, is not 1 and SaveAs leaves flgReplace
	''' nonzero; otherwise Save runs on the current file. The old file's leading '#' lines are
	''' copied first, and the first non-comment line is read and dropped. The rest of the old
	''' content is ignored, because every station line is rebuilt from the arrays.
	''' </summary>
	Private Sub CreateClimateStationFile(ByRef PromptForNewFileName As Boolean)
		'PURPOSE: Creates a climate station file
		'SPECIAL REQUIREMENTS: None
        Dim commResult As System.Windows.Forms.DialogResult
        On Error GoTo SaveoneError
        ExitFlagCreateClimateStationFile = True
        If PromptForNewFileName Then
            Do
                With CommonDialog1Save
                    .Filter = "Climate Sation File (*.cli)|*.cli|All Files (*.*)|*.*"

                    .FilterIndex = 1
                    .FileName = ""
                End With
                On Error GoTo SaveoneError
                CommonDialog1Save.InitialDirectory = datapath
                CommonDialog1Save.Title = "Save Climate Station File"

                CommonDialog1Save.OverwritePrompt = False
                commResult = CommonDialog1Save.ShowDialog()

                ' Cancel clears the exit flag and jumps to the handler with no error pending.
                ' Err.Number is then 0, so neither branch runs, the method returns and callers see
                ' the False flag.
                If commResult = System.Windows.Forms.DialogResult.Cancel Then
                    ExitFlagCreateClimateStationFile = False
                    GoTo SaveoneError
                End If
                ReserveCheck(CommonDialog1Save.FileName)
                If flgFN <> 1 Then
                    ExistingFile = clifile
                    NewFileName = CommonDialog1Save.FileName
                    SaveAs(ExistingFile, NewFileName)
                    If flgReplace <> 0 Then Exit Do
                End If
            Loop
            clifile = NewFileName
        Else
            ExistingFile = clifile
            Save(ExistingFile)
        End If
        ' The old header lines are read back from where Save/SaveAs left the previous content.
        If PromptForNewFileName And isame = 0 Then cliold = ExistingFile Else cliold = temporary_file
		Dim Finished As Boolean
		Dim I As Short
		Dim tempstring As String
		Dim temparray As String
		
		' Closing both file numbers first frees the fixed numbers 1 and 2 to be opened again.
		FileClose(1)
		FileClose(2)
        FileOpen(1, clifile, OpenMode.Output)
        FileOpen(2, cliold, OpenMode.Input) 'selected ter file
        Finished = True
		' Finished stays True while lines start with '#'. An empty old file ends the loop at once,
		' and only station lines are written.
		Do While Not EOF(2) And Finished 'read in the junk at beginning of the file
			tempstring = LineInput(2)
			If Mid(tempstring, 1, 1) = "#" Then
				PrintLine(1, tempstring)
				Finished = True
			Else
				Finished = False
			End If
		Loop
		
		Select Case ioption
			Case 1, 2 'monthly or daily climate data is available
				For I = 1 To NumSta
					' Fixed columns: ID left-aligned in 12, latitude "##0.00" right-aligned in 6,
					' elevation "####0.00" right-aligned in 9, two spaces, county in 20, HUC in 8,
					' two spaces and name in 24, 83 characters in all. Latitude "40.5" becomes "
					' 40.50" and elevation " 5280" becomes "  5280.00". A value longer than its
					' column makes Space raise an error.
					PrintLine(1, Trim(StaID(I)) & Space(12 - Len(Trim(StaID(I)))) & Space(6 - Len(Trim(VB6.Format(Val(StaLat(I)), "##0.00")))) & Trim(VB6.Format(Val(StaLat(I)), "##0.00")) & Space(9 - Len(Trim(VB6.Format(Val(StaElev(I)), "####0.00")))) & Trim(VB6.Format(Val(StaElev(I)), "####0.00")) & Space(2) & Trim(StaLoc1(I)) & Space(20 - Len(Trim(StaLoc1(I)))) & Trim(StaLoc2(I)) & Space(8 - Len(Trim(StaLoc2(I)))) & Space(2) & Trim(StaName(I)) & Space(24 - Len(Trim(StaName(I)))))
				Next I
			Case 3, 4, 5 'daily climate data is available
				For I = 1 To NumSta
					' Daily options add the two instrument heights, each "##0.00" right-aligned in
					' 6, making 95 characters; a height of 2 ends as "  2.00".
					PrintLine(1, Trim(StaID(I)) & Space(12 - Len(Trim(StaID(I)))) & Space(6 - Len(Trim(VB6.Format(Val(StaLat(I)), "##0.00")))) & Trim(VB6.Format(Val(StaLat(I)), "##0.00")) & Space(9 - Len(Trim(VB6.Format(Val(StaElev(I)), "####0.00")))) & Trim(VB6.Format(Val(StaElev(I)), "####0.00")) & Space(2) & Trim(StaLoc1(I)) & Space(20 - Len(Trim(StaLoc1(I)))) & Trim(StaLoc2(I)) & Space(8 - Len(Trim(StaLoc2(I)))) & Space(2) & Trim(StaName(I)) & Space(24 - Len(Trim(StaName(I)))) & Space(6 - Len(Trim(VB6.Format(Val(StaHt1(I)), "##0.00")))) & Trim(VB6.Format(Val(StaHt1(I)), "##0.00")) & Space(6 - Len(Trim(VB6.Format(Val(StaHt2(I)), "##0.00")))) & Trim(VB6.Format(Val(StaHt2(I)), "##0.00")))
				Next I
		End Select
		FileClose(1)
		FileClose(2)
' Normal completion also runs into this label. With no error pending, nothing happens.
SaveoneError: 
		If Err.Number = 32755 Then 'cancel pressed
			ExitFlagCreateClimateStationFile = False
			Exit Sub
		ElseIf Err.Number > 0 Then 'unknown error
			ExitFlagCreateClimateStationFile = False
			FileClose(1)
			FileClose(2)
			MsgBox(Err.Description)
			Exit Sub
		End If
	End Sub
	
    ''' <summary>
    ''' Rewrites the whole structure file from the structure arrays, with the same naming loop,
    ''' comment copying and error handling as CreateClimateStationFile. Each field gets one main
    ''' record from CreateMainSTRRecord1, followed by secondary records from
    ''' CreateSecondarySTRRecord. If either reports failure, both files are closed and the flag is
    ''' cleared, leaving the output only partly written, as the message says.
    ''' </summary>
    Private Sub CreateStructureFile(ByRef PromptForNewFileName As Boolean)
        'PURPOSE: Create a CDS file for the selected field
        'SPECIAL REQUIREMENTS: None
        Dim commResult As System.Windows.Forms.DialogResult
        On Error GoTo SeeError
        Dim temps As String
        ExitFlagCreateStructureFile = True
        If PromptForNewFileName = True Then 'create new structure file

            Do 'get new file name
                With CommonDialog1Save
                    .Filter = "Structure File (*.str)|*.str|All Files (*.*)|*.*"

                    .FilterIndex = 1
                    .FileName = ""
                End With
                On Error GoTo SeeError
                '   Display the Save dialog box

                CommonDialog1Save.InitialDirectory = datapath
                CommonDialog1Save.Title = "Save Structure Station File"
                commResult = CommonDialog1Save.ShowDialog()
                If commResult = System.Windows.Forms.DialogResult.Cancel Then
                    ExitFlagCreateStructureFile = False
                    GoTo SeeError
                End If
                ReserveCheck(CommonDialog1Save.FileName)
                If flgFN <> 1 Then
                    ExistingFile = strFile
                    NewFileName = CommonDialog1Save.FileName
                    SaveAs(ExistingFile, NewFileName)
                    If flgReplace <> 0 Then Exit Do
                End If
            Loop 'wait for loop
            strFile = NewFileName
        Else 'do not get new name for structure file
            ExistingFile = strFile
            Save(ExistingFile)

        End If
        ' The old header lines are read back from where Save/SaveAs left the previous content.
        If PromptForNewFileName And isame = 0 Then structold = ExistingFile Else structold = temporary_file

        Dim Finished As Boolean
        Dim I As Short
        Dim tempstring As String
        Dim temparray As String

        FileClose(1)
        FileClose(2)
        FileOpen(1, strFile, OpenMode.Output)
        FileOpen(2, structold, OpenMode.Input) 'selected temp file
        Finished = True
        Do While Not EOF(2) And Finished 'read in the junk at beginning of the file
            tempstring = LineInput(2)
            If Mid(tempstring, 1, 1) = "#" Then
                PrintLine(1, tempstring)
                Finished = True
            Else
                Finished = False
            End If
        Loop
        ' for each field
        For I = 1 To NumStr
            ' temps is reset for each field before its main record is built. The secondary loop
            ' runs Val(NumWts(I)) times, which is 0 for an empty entry, so such a field gets only
            ' its main record.
            temps = ""
            If CreateMainSTRRecord1(CShort(I), temps) = True Then
                PrintLine(1, temps)
            Else
                MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.", , )
                FileClose(1)
                FileClose(2)
                ExitFlagCreateStructureFile = False
                Exit Sub
            End If

            'need a loop for the secondary records
            For J = 1 To Val(NumWts(I))
                If CreateSecondarySTRRecord(CShort(I), CShort(J), temps) = True Then
                    PrintLine(1, temps)
                Else
                    MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.", , )
                    FileClose(1)
                    FileClose(2)
                    ExitFlagCreateStructureFile = False
                    Exit Sub
                End If
            Next J
        Next I

        FileClose(1)
        FileClose(2)
        Exit Sub
SeeError:
        If Err.Number = 32755 Then 'cancel pressed
            ExitFlagCreateStructureFile = False
            Exit Sub
        ElseIf Err.Number > 0 Then 'unknown error
            ExitFlagCreateStructureFile = False
            FileClose(1)
            FileClose(2)
            MsgBox(Err.Description)
            Exit Sub
        End If
    End Sub
	
	''' <summary>
	''' Selecting the first 20 characters matches the width the county is padded to when saved.
	''' </summary>
	Private Sub txtCounty_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCounty.Enter
		'PURPOSE: moves the cursor to the beginning of the text
		'SPECIAL REQUIREMENTS: None
        txtCounty.SelectionStart = 0
		txtCounty.SelectionLength = 20
	End Sub
	
	''' <summary>
	''' The selection length of 8 matches the HUC padding width.
	''' </summary>
	Private Sub txtHuc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHuc.Enter
		'PURPOSE: moves the cursor to the beginning of the text
		'SPECIAL REQUIREMENTS: None
        txtHuc.SelectionStart = 0
		txtHuc.SelectionLength = 8
	End Sub
	
	''' <summary>
	''' The selection length of 6 matches the latitude padding width.
	''' </summary>
	Private Sub txtLatitude_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLatitude.Enter
        'PURPOSE: moves the cursor to the beginning of the text
        'SPECIAL REQUIREMENTS: None
        txtLatitude.SelectionStart = 0
        txtLatitude.SelectionLength = 6
    End Sub
	
	''' <summary>
	''' The selection length of 9 matches the elevation padding width.
	''' </summary>
	Private Sub txtElevation_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtElevation.Enter
        'PURPOSE: moves the cursor to the beginning of the text
        'SPECIAL REQUIREMENTS: None
        txtElevation.SelectionStart = 0
        txtElevation.SelectionLength = 9
    End Sub
	
	''' <summary>
	''' Makes the same selection as txtLatitude_Enter.
	''' </summary>
	Private Sub FieldLatitudeTextBox_GotFocus()
        'PURPOSE: moves the cursor to the beginning of the text
        'SPECIAL REQUIREMENTS: None
        txtLatitude.SelectionStart = 0
        txtLatitude.SelectionLength = 6
    End Sub
	
	Private Sub FieldElevationTextBox_GotFocus()
        'PURPOSE: moves the cursor to the beginning of the text
        'SPECIAL REQUIREMENTS: None
        txtElevation.SelectionStart = 0
        txtElevation.SelectionLength = 9
    End Sub
	
	''' <summary>
	''' Mouse clicks and key releases both refresh the form from the current selection, so moves
	''' made with the arrow keys are picked up too.
	''' </summary>
	Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
		ResetFormAfterListSelect()
	End Sub
	
	Private Sub ListView1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
		ResetFormAfterListSelect()
    End Sub
	
    ''' <summary>
    ''' Latitude must be filled in and parse as a number from 0 to 90 inclusive; a blank box is
    ''' cleared and refocused. Single.TryParse uses the current culture, so the decimal separator
    ''' follows the system settings.
    ''' </summary>
    Private Sub txtLatitude_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLatitude.Validating
		'PURPOSE: validates the the data entered for the latitude
		'SPECIAL REQUIREMENTS: None
        If Trim(txtLatitude.Text) = "" Then
            MsgBox("A latitude is required for climate stations and must be a number between 0 and 90.", MsgBoxStyle.Critical, )
            txtLatitude.Text = ""
            txtLatitude.Focus()
            Exit Sub
        End If

        Dim temp As Single
        If Single.TryParse(txtLatitude.Text, temp) Then

            Select Case temp
                Case Is < 0
                    MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical, Nothing)
                    txtLatitude.Focus()
                Case Is > 90
                    MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical, Nothing)
                    txtLatitude.Focus()
            End Select
        Else
            MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical, Nothing)
            txtLatitude.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Elevation may be left blank. Otherwise it must parse as a number from -100 to 12000
    ''' inclusive.
    ''' </summary>
    Private Sub txtElevation_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtElevation.Validating
        'PURPOSE: validates the the data entered for the elevation
        'SPECIAL REQUIREMENTS: None
        Dim intTempElev As Single
        If Trim(txtElevation.Text) = "" Then
            ' optional orographic field
            Exit Sub
        End If

        If Single.TryParse(txtElevation.Text, intTempElev) Then
            Select Case intTempElev
                Case Is < -100
                    MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical, Nothing)
                    txtElevation.Focus()
                Case Is > 12000
                    MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical, Nothing)
                    txtElevation.Focus()
            End Select
        Else
            MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical, Nothing)
            txtElevation.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Heights must parse as numbers from 0 to 100 inclusive. A blank enabled box fails TryParse
    ''' and gets the message.
    ''' </summary>
    Private Sub txtInstrHt1_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInstrHt1.Validating
        Dim intInstrHt1 As Single
        ' A disabled box (showing "NA") is never left by the user; Mono validates every box when
        ' the form closes.
        If Not txtInstrHt1.Enabled Then Exit Sub

        If Single.TryParse(txtInstrHt1.Text, intInstrHt1) Then
            If intInstrHt1 < 0 Then
                MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical, Nothing)
                txtInstrHt1.Focus()
            ElseIf intInstrHt1 > 100 Then
                MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical, Nothing)
                txtInstrHt1.Focus()
            End If
        Else
            MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical, Nothing)
            txtInstrHt1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Makes the same checks as txtInstrHt1_Validating, including the early exit for a disabled
    ''' box.
    ''' </summary>
    Private Sub txtInstrHt2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInstrHt2.Validating
        Dim temp As Single
        If Not txtInstrHt2.Enabled Then Exit Sub
        If Single.TryParse(txtInstrHt2.Text, temp) Then
            Select Case temp
                Case Is < 0
                    MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical, Nothing)
                    txtInstrHt2.Focus()
                Case Is > 100
                    MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical, Nothing)
                    txtInstrHt2.Focus()
            End Select
        Else
            MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical, Nothing)
            txtInstrHt2.Focus()
        End If
    End Sub

End Class
