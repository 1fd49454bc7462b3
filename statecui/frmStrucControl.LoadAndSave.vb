' Shows and edits one scenario's control settings, which are held in global flags and file names,
' and writes them back on save. Load copies the flags into TMP variables and stacks the tab frames
' under TabStrip1. It then maps each flag onto radio buttons, check boxes and combos, turning a
' choice off with a warning where a file it needs has no name. mnuSave_Click reads the controls
' back, checks the precipitation parameters, years, subirrigation crops and fourth-report
' structure, and writes only if every check passes. It then calls Save and SaveCCUfile, deletes
' "temporar" and closes the form. Both routines route run-time errors to a label at their end.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmStrucControl
	Inherits System.Windows.Forms.Form
	
	'****************************************************************************
	'*** frmStrucControl_Load() ***
	'****************************************************************************
	Public Sub frmStrucControl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Const PRO_ROUTINE As String = "frmStrucControl_Load"
		
		' Errors jump to L1, which normal completion also reaches; with no error Err.Number is 0
		' there and nothing is shown.
		On Error GoTo L1
		
		'*** initialize ***
		Initializing = True
		ComingFromCropDist = False
		
		'*** check if ccufile is in use ***
		Call ReserveCheck(ccufile)
		
		'*** disable save if file was opened read only ***
		If flgFN = 1 Then mnuSave.Enabled = False
		
		'*** set form size ***
		Me.Height = 380
		TabStrip1.Height = 300
		
		'*** save original file settings ***
		TMPiwatsup = iwatsup
		' These copies, with TMPiwatsup above, keep the flags as read. Later steps in Load test
		' TMPiwatsup and TMPismsw rather than the globals.
		TMPidaily = idaily
		TMPiwrad = iwrad
		TMPiprytsm = iprytsm
		TMPipresim = ipresim
		TMPis1 = is1
		TMPis2 = is2
		TMPis3 = is3
		TMPismsw = ismsw
		TMPismcar = ismcar
		
		'*** initialize frames ***
		Dim i As Short
		' All tab frames share one position. Bringing frame 0 to the front shows the first tab.
		' The form is loaded again each time it is shown, so its tabs are laid anew.
		TabStrip1.TabPages.Clear()
		For i = 0 To fraTab.Count() - 1
            With fraTab(i)
                .SetBounds(12, 80, 535, 250)
            End With
            ' The strip's tabs take their captions from the frames they switch.
            TabStrip1.TabPages.Add(fraTab(i).Text)
		Next 
		fraTab(0).BringToFront()
		
		'*** scenario information ***
		txtComment1.Text = scencom1
		txtComment2.Text = scencom2
		txtComment3.Text = scencom3
		
        '*** analysis period info ***
		Label1.Text = intRecBegYr.ToString
		Label2.Text = intRecEndYr.ToString
		' The editable analysis years start at the saved values; mnuSave_Click requires both to
		' lie between the record years shown in Label1 and Label2.
		txtInpBegYr.Text = intInpBegYr.ToString
		txtInpEndYr.Text = intInpEndYr.ToString
		
		'*** enable soil moisture balance ***
		If ddhfile <> "" And ipyfile <> "" Then
			' The supply, rights and groundwater buttons and the soil-moisture box are enabled
			' only when both ddhfile and ipyfile are named; otherwise they keep their designer
			' state. The edit button follows the saved ismsw flag.
			optionWatSupYes.Enabled = True
			optionWatSupNo.Enabled = True
			optionWatRtYes.Enabled = True
			optionWatRtNo.Enabled = True
			optionGWYes.Enabled = True
			optionGWNo.Enabled = True
			chkSM.Enabled = True
			If TMPismsw = 0 Then
				chkSM.CheckState = System.Windows.Forms.CheckState.Unchecked
				cmdEditSM.Enabled = False
			Else
				chkSM.CheckState = System.Windows.Forms.CheckState.Checked
				cmdEditSM.Enabled = True
			End If
		End If
		
		'*** water supply options ***
		If TMPiwatsup = 1 Then
			' TMPiwatsup 1 checks only the supply button, 2 also picks a rights choice, and 4 also
			' checks groundwater. Values 0 and 3 check none of them here.
			optionWatSupYes.Checked = True
		End If
		If TMPiwatsup = 2 Then
			optionWatSupYes.Checked = True
			' Without a DDR name, rights are shown as off and the daily switch is disabled. Only
			' the controls change: iwatsup and TMPiwatsup still hold 2.
			If ddrfile = "" Then
				optionWatRtNo.Checked = True
				cmdDailyProcessingSwitch.Enabled = False
				MsgBox("Warning: Water supply flag (ISUPLY) found in CCU file changed from 2 to 1 because water rights file (*.DDR) is missing from the input file list (*.RCU)")
			Else
				optionWatRtYes.Checked = True
				cmdDailyProcessingSwitch.Enabled = True
			End If
		End If
		If TMPiwatsup = 4 Then
			optionWatSupYes.Checked = True
			optionGWYes.Checked = True
			optionGWNo.Checked = False
		End If
		
		'*** drain/tailwater options ***
		Select Case idrain
			' IDRAIN 1 and 2 need a drain file name; without one, or for any value other than 0 to
			' 2, the form falls back to button 0 and warns.
			Case 0
				Drain0RadioButton.Checked = True
			Case 1
				If drafile = "" Then
					MsgBox("Warning: IDRAIN flag found in CCU file changed from 1 to 0 because drain/tailwater file (*.DRA) is missing from the input file list (*.RCU)")
					Drain0RadioButton.Checked = True
				Else
					Drain1RadioButton.Checked = True
				End If
			Case 2
				If drafile = "" Then
					MsgBox("Warning: IDRAIN flag found in CCU file changed from 2 to 0 because drain/tailwater file (*.DRA) is missing from the input file list (*.RCU)")
					Drain0RadioButton.Checked = True
				Else
					Drain2RadioButton.Checked = True
				End If
			Case Else
				MsgBox("Warning: Illegal IDRAIN flag found in CCU file.  Changed to 0.")
				Drain0RadioButton.Checked = True
		End Select
		
		'*** crop use calculation options ***
		CUCalcOption1.Enabled = False
		' Both CU buttons start disabled and cleared, and only ioption 1 or 5 turns its own on.
		' With 2 to 4 both stay off, so mnuSave_Click reads xioption as -999.
		CUCalcOption1.Checked = False
		CUCalcOption5.Enabled = False
		CUCalcOption5.Checked = False
		Select Case ioption
			Case 1
				CUCalcOption1.Enabled = True
				CUCalcOption1.Checked = True
				CUCalcOption5.Enabled = False
				CUCalcOption5.Checked = False
			Case 5
				CUCalcOption1.Enabled = False
				CUCalcOption1.Checked = False
				CUCalcOption5.Enabled = True
				CUCalcOption5.Checked = True
			Case 2 'Do nothing; other models
			Case 3 'Do nothing; other models
			Case 4 'Do nothing; other models
		End Select
		
		'*** effective precipitation method ***
		EffPrecOption0.Enabled = False
		' All six precipitation buttons are reset first. A combination the nested Select does not
		' handle therefore leaves none checked, and save then gets xiprec -999.
		EffPrecOption0.Checked = False
		EffPrecOption1.Enabled = False
		EffPrecOption1.Checked = False
		EffPrecOption2.Enabled = False
		EffPrecOption2.Checked = False
		EffPrecOption3.Enabled = False
		EffPrecOption3.Checked = False
		EffPrecOption4.Enabled = False
		EffPrecOption4.Checked = False
		EffPrecOption5.Enabled = False
		EffPrecOption5.Checked = False
		' Choices are offered only when iclim is 1 and ioption is 1 or 5. Under ioption 1, methods
		' 3 to 5 are checked but left disabled, with a warning to pick a valid one.
		Select Case iclim
			Case 1
				Select Case ioption
					Case 1
						EffPrecOption0.Enabled = True
						EffPrecOption1.Enabled = True
						EffPrecOption2.Enabled = True
						Select Case iprec
							Case 0
								EffPrecOption0.Checked = True
							Case 1
								EffPrecOption1.Checked = True
							Case 2
								EffPrecOption2.Checked = True
							Case 3
								EffPrecOption3.Checked = True
								MsgBox("Warning: The effective precipitation method (IPREC=" & iprec & ") is invalid with this CU method (IOPTION=" & ioption & "). Please select a valid effective precipitation method.")
							Case 4
								EffPrecOption4.Checked = True
								MsgBox("Warning: The effective precipitation method (IPREC=" & iprec & ") is invalid with this CU method (IOPTION=" & ioption & "). Please select a valid effective precipitation method.")
							Case 5
								EffPrecOption5.Checked = True
								MsgBox("Warning: The effective precipitation method (IPREC=" & iprec & ") is invalid with this CU method (IOPTION=" & ioption & "). Please select a valid effective precipitation method.")
							Case Else
								MsgBox("Warning: The effective precipitation method (IPREC=" & iprec & ") is invalid. Please select a valid effective precipitation method.")
						End Select
					Case 2
						' Combinations this form cannot edit are reported as internal errors; only an
						' attached debugger stops there, else the form opens.
						MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=2]")
                        If Debugger.IsAttached Then Stop
						'*** bug code #30 ***
					Case 3
						MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=3]")
                        If Debugger.IsAttached Then Stop
                        '*** bug code #30 ***
					Case 4
						MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=4]")
                        If Debugger.IsAttached Then Stop
					' Under ioption 5 all six methods are enabled, and the saved iprec is checked
					' directly.
					Case 5
						EffPrecOption0.Enabled = True
						EffPrecOption1.Enabled = True
						EffPrecOption2.Enabled = True
						EffPrecOption3.Enabled = True
						EffPrecOption4.Enabled = True
						EffPrecOption5.Enabled = True
						Select Case iprec
							Case 0
								EffPrecOption0.Checked = True
							Case 1
								EffPrecOption1.Checked = True
							Case 2
								EffPrecOption2.Checked = True
							Case 3
								EffPrecOption3.Checked = True
							Case 4
								EffPrecOption4.Checked = True
							Case 5
								EffPrecOption5.Checked = True
							Case Else
								' An iprec outside 0 to 5 leaves every button unchecked.
								MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.iprec=invalid]")
                                If Debugger.IsAttached Then Stop
						End Select
					Case Else
						MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=invalid]")
                        If Debugger.IsAttached Then Stop
				End Select
			Case 2
				MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.iclim=old style]")
                If Debugger.IsAttached Then Stop
				'*** bug code #30 ***
			Case Else
				MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.iclim=invalid]")
                If Debugger.IsAttached Then Stop
		End Select
		
		'*** get structure/well balance ID numbers ***
		FourWBCombo.Items.Clear()
		' Str_IDName is read from 1 to NumStr, so combo index 0 holds entry 1. With NumStr 0 the
		' loop does not run and the combo stays empty.
		For i = 1 To NumStr
			FourWBCombo.Items.Add(Str_IDName(i))
		Next 
		
		'*** set smes option ***
		If inpsum = 1 Then
			' inpsum 1 selects the detailed summary and 0 the basic one; any other value leaves
			' both buttons as designed.
			optionBasicInpSum.Checked = False
			optionDetailInpSum.Checked = True
		ElseIf inpsum = 0 Then 
			optionBasicInpSum.Checked = True
			optionDetailInpSum.Checked = False
		End If

		'*** set water rights demand option in tab 2 ***
		If TMPiwatsup = 0 Then
			' With no water supply only the first report option is offered. GoTo L2 skips the
			' iout1 mapping, which leaves the fourth-report controls in their designer state.
			Option1.Enabled = True
			Option1.Checked = True
			Option2.Enabled = False
			Option3.Enabled = False
			GoTo L2
		Else
			Option1.Enabled = True
			Option2.Enabled = True
			Option3.Enabled = True
		End If
		' iout1 1 and 2 disable the fourth-report controls. 3 picks Option3 with the combo set to
		' item 0 but disabled. 4 enables the combo and looks for s4WBStrID. Other values act like
		' 1.
		Select Case iout1
			Case 1
				Option1.Checked = True
				FourWBCheck.Checked = False
				FourWBCheck.Enabled = False
				FourWBCombo.Enabled = False
			Case 2
				Option2.Checked = True
				FourWBCheck.Checked = False
				FourWBCheck.Enabled = False
				FourWBCombo.Enabled = False
			Case 3
				Option3.Checked = True
				FourWBCheck.Checked = False
				' If the combo is empty, setting index 0 raises an error that L1 reports, and the
				' rest of Load is skipped.
				FourWBCombo.SelectedIndex = 0
				FourWBCombo.Enabled = False
			Case 4
				Option3.Checked = True
				FourWBCheck.Checked = True
				With FourWBCombo
                    .Enabled = True
				    .SelectedIndex = 0
                    For i = 0 To .Items.Count - 1
                        ' Each item's first 12 characters, trimmed, are compared with the trimmed
                        ' ID. The last match wins; with no match the selection stays at item 0.
                        ' For example "ABC" padded to 12 with spaces matches "ABC".
                        If Trim(Mid(VB6.GetItemString(FourWBCombo, i), 1, 12)) = Trim(s4WBStrID) Then
                            .SelectedIndex = i
                        End If
                    Next
                End With
			Case Else
				Option1.Checked = True
				FourWBCheck.Checked = False
				FourWBCheck.Enabled = False
				FourWBCombo.Enabled = False
		End Select
L2: 
		
		'*** initialize main crop use calculation combo ***
		With Combo1.Items
			' Each crop combo begins with a blank item so a slot can be left empty. mnuSave_Click
			' rejects all five blank when subirrigation is on.
			.Clear()
			.Add("")
		End With
		With Combo2.Items
			.Clear()
			.Add("")
		End With
		With Combo3.Items
			.Clear()
			.Add("")
		End With
		With Combo4.Items
			.Clear()
			.Add("")
		End With
		With Combo5.Items
			.Clear()
			.Add("")
		End With
		Select Case ioption
			Case 0
				'Do nothing. Other models.
			Case 1
				'*** PET Blaney-Criddle ***
				If GetCropListFromKBCfile() Then
					Dim kname As String = ""
					Dim kind As String = ""
					For i = 1 To intKBCcount
						If ParseCropName(cropdata(i), ".", kname, kind) Then
							If Trim(kind.ToLower) = "tr21" Then
								Combo1.Items.Add(Trim(kname.ToLower))
								Combo2.Items.Add(Trim(kname.ToLower))
								Combo3.Items.Add(Trim(kname.ToLower))
								Combo4.Items.Add(Trim(kname.ToLower))
								Combo5.Items.Add(Trim(kname.ToLower))
							End If
						End If
					Next 
				End If
			Case 2
				'Do nothing. Other models.
			Case 3
				'Do nothing. Other models.
			Case 4
				'Do nothing. Other models.
			Case 5
				'*** PET Kimberly-Penman ***
				If GetCropListFromKPMfile() Then
					Dim kname As String = ""
					Dim kind As String = ""
					' Every KPM entry that ParseCropName accepts is listed; unlike the KBC case
					' there is no kind filter. cropdata is read from index 1.
					For i = 1 To intKPMcount
						If ParseCropName(cropdata(i), ".", kname, kind) Then
							Combo1.Items.Add(Trim(kname.ToLower))
							Combo2.Items.Add(Trim(kname.ToLower))
							Combo3.Items.Add(Trim(kname.ToLower))
							Combo4.Items.Add(Trim(kname.ToLower))
							Combo5.Items.Add(Trim(kname.ToLower))
						End If
					Next 
				End If
		End Select
		
		'*** missing data method radio buttons ***
		Select Case imiss2
			' imiss2 picks one of six fill methods. Values outside 0 to 5 fall back to no filling.
			Case 0
				FillNoneRadioButton.Checked = True
			Case 1
				FillAggrStrRadioButton.Checked = True
			Case 2
                FillAllRadioButton.Checked = True
            Case 3
                FillClimDiv0RadioButton.Checked = True
            Case 4
                FillClimOnlyRadioButton.Checked = True
			Case 5
				FillDiv0RadioButton.Checked = True
			Case Else
				FillNoneRadioButton.Checked = True
				'o ishift radio button must be set after missing data flag
				'o tab3
		End Select
		
		'*** subirrigation check box ***
		If iflood = 0 Then
			' The five crop combos are filled from strRepCrop only when iflood is nonzero;
			' otherwise they keep just the lists built above.
			SubIrrCheckBox.Checked = False
		Else
			SubIrrCheckBox.Checked = True
			Dim kname As String = ""
			Dim kind As String = ""
			
			'*** initialize combo boxes ***
			If strRepCrop(1) <> "" Then
				' Text is set rather than SelectedIndex, so a saved crop shows even if it is not
				' among the listed names.
				If ParseCropName(strRepCrop(1), ".", kname, kind) Then
					Combo1.Text = Trim(kname.ToLower)
				End If
			End If
			If strRepCrop(2) <> "" Then
				If ParseCropName(strRepCrop(2), ".", kname, kind) Then
					Combo2.Text = Trim(kname.ToLower)
				End If
			End If
			If strRepCrop(3) <> "" Then
				If ParseCropName(strRepCrop(3), ".", kname, kind) Then
					Combo3.Text = Trim(kname.ToLower)
				End If
			End If
			If strRepCrop(4) <> "" Then
				If ParseCropName(strRepCrop(4), ".", kname, kind) Then
					Combo4.Text = Trim(kname.ToLower)
				End If
			End If
			If strRepCrop(5) <> "" Then
				If ParseCropName(strRepCrop(5), ".", kname, kind) Then
					Combo5.Text = Trim(kname.ToLower)
				End If
			End If
		End If
		
		'*** delay distribution check ***
		If iddc = 1 Then
			' iddc 1 checks the delay box and 0 clears it; other values leave it as designed.
			Check2.CheckState = System.Windows.Forms.CheckState.Checked
		ElseIf iddc = 0 Then 
			Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
		End If
		
L1: 
        ' Error 32755 ends Load without a message; any other error number above 0 is shown with
        ' its description.
        If Err.Number = 32755 Then
            Exit Sub
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
	
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		'*** exit sub ***
		Me.Close()
	End Sub
	
	Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
		' InpFile1 is assigned first, so it already holds ccufile when frmInputFileInfo is shown.
		InpFile1 = ccufile
			frmInputFileInfo.Show()
	End Sub
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Call PrintForm1.Print()
	End Sub
	
    ''' <summary>
    ''' Checks run in a fixed order. Each failure shows a message and exits before anything is
    ''' written; only when all pass are the saves called and the form closed.
    ''' </summary>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        
        Const PRO_ROUTINE As String = "mnuSave_Click"
        
        On Error GoTo L0

        '*** get right effective precip method selected ***
        Dim xiprec As Short
        ' The checked button becomes xiprec. Methods 3 and 4 need a positive first parameter and
        ' method 5 needs all three positive. Val turns non-numeric text such as "abc" into 0,
        ' which fails the check. With no button checked xiprec is -999.
        If EffPrecOption0.Checked Then
            xiprec = 0
        ElseIf EffPrecOption1.Checked Then 
            xiprec = 1
        ElseIf EffPrecOption2.Checked Then 
            xiprec = 2
        ElseIf EffPrecOption3.Checked Then 
            If (Val(EffPrecParam1TextBox.Text) > 0) Then
                xiprec = 3
            Else
                MyMsgBoxPrompt = "Invalid maximum daily precipitation value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        ElseIf EffPrecOption4.Checked Then 
            If (Val(EffPrecParam1TextBox.Text) > 0) Then
                xiprec = 4
            Else
                MyMsgBoxPrompt = "Invalid daily precipitation fraction value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        ElseIf EffPrecOption5.Checked Then 
            If (Val(EffPrecParam1TextBox.Text) > 0) And (Val(EffPrecParam2TextBox.Text) > 0) And (Val(EffPrecParam3TextBox.Text) > 0) Then
                xiprec = 5
            Else
                MyMsgBoxPrompt = "Invalid effective precipitation curve number."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        Else
            xiprec = - 999
        End If

        '*** get selected CU option ***
        Dim xioption As Short
        If CUCalcOption1.Checked Then
            xioption = 1
        ElseIf CUCalcOption5.Checked Then 
            xioption = 5
        Else
            xioption = - 999
        End If

        '*** effective precipitation check ***
        If xiprec > 0 Then
            'o ensure that tr21-type files are available
            If ioption = 1 Then
                ' This file check uses the loaded ioption, not the xioption just read. It runs
                ' only for xiprec above 0, so method 0 and the -999 case skip it.
                If pptfile = "" Then
                    MyMsgBoxPrompt = "Monthly precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Missing file."
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
                End If
                'o ensure that pdy-files are available
            ElseIf ioption = 5 Then 
                If pdyfile = "" Then
                    MyMsgBoxPrompt = "Daily precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Missing file."
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
                End If
            Else
                'o do nothing
            End If
        End If

        '*** CU analysis year checks ***
        If (CDbl(txtInpBegYr.Text) < intRecBegYr) Or (CDbl(txtInpBegYr.Text) > intRecEndYr) Then
			' CDbl raises an error on blank or non-numeric text, which sends control to L0.
			MsgBox("Analysis period start year must be within the available record years.")
			Exit Sub
		ElseIf (CDbl(txtInpEndYr.Text) < intRecBegYr) Or (CDbl(txtInpEndYr.Text) > intRecEndYr) Then 
			MsgBox("Analysis period end year must be within the available record years.")
			Exit Sub
		ElseIf txtInpBegYr.Text > txtInpEndYr.Text Then 
			MsgBox("Analysis period start year must be earlier than analysis period end year.")
			Exit Sub
		End If
		
		'o ensure that subirrigation crop type is specified
		If SubIrrCheckBox.Checked Then
			' The check needs only one of the five crop slots to be non-blank.
			If (Combo1.Text = "") And (Combo2.Text = "") And (Combo3.Text = "") And (Combo4.Text = "") And (Combo5.Text = "") Then
				MsgBox("At least one crop type must be specified if crop subirrigation is selected.")
				Exit Sub
			End If
		End If
		
		' A structure is required only when Option3 and the fourth-report box are both chosen.
		If Option3.Checked And FourWBCheck.CheckState = System.Windows.Forms.CheckState.Checked And FourWBCombo.SelectedIndex < 0 Then
			MsgBox("A structure must be selected if the fourth water-balance report is selected.")
			Exit Sub
		End If
		
		' Save gets ccufile through ExistingFile and runs before SaveCCUfile; both run only after
		' every check above has passed.
		ExistingFile = ccufile
		Call Save(ExistingFile)

        '*** Save CCU file with other changed ISHIFT values ***
        Call SaveCCUfile()

        ' A "temporar" file, resolved against the current directory, is deleted if it exists, and
        ' then the form closes.
        If My.Computer.FileSystem.FileExists("temporar") Then
            My.Computer.FileSystem.DeleteFile("temporar")
        End If
		Me.Close()
		Exit Sub
L0: 
        ' Error 32755 exits without closing anything. Any other error closes file numbers 1 and 2
        ' before the message is shown.
        If Err.Number = 32755 Then
            Exit Sub
        ElseIf Err.Number > 0 Then
            FileClose(1)
            FileClose(2)
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
	
End Class
