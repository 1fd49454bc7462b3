' Saves a CU input file list (*.ccu) under a new name from the form's current settings, and keeps
' dependent option controls consistent. The Save As handler checks the chosen methods, analysis
' years and report options. It then repeats a save dialog until a name passes the reserved-name
' and replace checks, and calls SaveCCUfile. SaveCCUfile copies the leading "#" lines from file
' number 2 to file number 1, then writes one control line per setting: the value at fixed TAB
' columns, then a description. The CheckedChanged handlers enable or disable the controls that
' SaveCCUfile reads only under certain options, and all routines share form-level state such as
' ccufile, iout1, iflood and the TMP settings.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmStrucControl
	Inherits System.Windows.Forms.Form
	
	
	Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
		
		On Error GoTo ErrorHandler
		' These are local to this handler; SaveCCUfile works out ioption and iprec again from the
		' same controls instead of reading these.
		Dim ioption, iprec As Short
		
		If EffPrecOption0.Checked Then
			iprec = 0
		ElseIf EffPrecOption1.Checked Then 
			iprec = 1
		ElseIf EffPrecOption2.Checked Then 
			iprec = 2
		ElseIf EffPrecOption3.Checked Then 
			iprec = 3
		ElseIf EffPrecOption4.Checked Then 
			iprec = 4
		ElseIf EffPrecOption5.Checked Then 
			iprec = 5
		Else
			' -999 marks that no precipitation method is checked and is passed as is to
			' CheckForRequiredFiles.
			iprec = - 999
		End If
		
		If CUCalcOption1.Checked Then
			ioption = 1
		ElseIf CUCalcOption5.Checked Then 
			ioption = 5
		Else
			ioption = - 999
		End If
		
		' This runs before any dialog, so an RCU file lacking inputs for the chosen methods stops
		' the save before anything is written.
		If Not CheckForRequiredFiles(ioption, iclim, iprec) Then
			MsgBox("Insufficient files specified in RCU file for the selected CU and Precip methods.  Please update the RCU file.")
			Exit Sub
		End If
		
		' CDbl raises an error on non-numeric text, which jumps to ErrorHandler and is shown as an
		' error message.
		If (CDbl(txtInpBegYr.Text) < intRecBegYr Or CDbl(txtInpBegYr.Text) > intRecEndYr) Then
			MsgBox("Analysis period start year must be within the available record years.")
			Exit Sub
		End If
		
		If (CDbl(txtInpEndYr.Text) < intRecBegYr Or CDbl(txtInpEndYr.Text) > intRecEndYr) Then
			MsgBox("Analysis period end year must be within the available record years.")
			Exit Sub
		End If
		
		If (txtInpBegYr.Text > txtInpEndYr.Text) Then
			MsgBox("Analysis period start year must be earlier than analysis period end year.")
			Exit Sub
		End If
		
		If Option3.Checked And FourWBCheck.CheckState = System.Windows.Forms.CheckState.Checked And FourWBCombo.SelectedIndex < 0 Then
			MsgBox("A structure must be selected if the fourth water-balance report is selected.")
			Exit Sub
		End If
		
		If SubIrrCheckBox.Checked And Combo1.Text = "" And Combo2.Text = "" And Combo3.Text = "" And Combo4.Text = "" And Combo5.Text = "" Then
			MsgBox("At least one crop type must be specified if crop subirrigation is selected.")
			Exit Sub
		End If
		
		CommonDialog1Save.Filter = ("CU Input Filelist (*.ccu)|*.ccu|All Files (*.*)|*.*")
		CommonDialog1Save.FilterIndex = 1
' L33 is the retry point: each rejected name resets and reshows the dialog, so the loop ends only
' on Cancel, an accepted name or an error.
L33: 
		CommonDialog1Save.FileName = ""
		CommonDialog1Save.InitialDirectory = datapath

		' The built-in overwrite prompt is off because replacing an existing file is decided by
		' SaveAs through flgReplace.
		CommonDialog1Save.OverwritePrompt = False
		
		CommonDialog1Save.Title = "Save CU Input Filelist"
		'Display the Save dialog box
		If CommonDialog1Save.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
		
		'Check for reserved filename -- if reserved, display msgbox and ask again
		ReserveCheck((CommonDialog1Save.FileName))
		If flgFN = 1 Then
			MsgBox("Reserved Filename - Select a different filename.")
			GoTo L33
		End If
		
		'Check for an existing file of the same name
		ExistingFile = ccufile
		NewFileName = CommonDialog1Save.FileName
		' SaveAs receives the current list name and the chosen name and sets flgReplace; a value
		' of 0 sends the user back to the dialog.
		SaveAs(ExistingFile, NewFileName)
		If flgReplace = 0 Then GoTo L33
		
		' ccufile must hold the new name before SaveCCUfile runs, because that method copies it
		' into scenfl.
		ccufile = NewFileName
		SaveCCUfile()
		
		' The scratch file "temporar" is looked up by relative path, so it is checked in the
		' current working directory.
		If My.Computer.FileSystem.FileExists("temporar") Then
			My.Computer.FileSystem.DeleteFile("temporar")
		End If

		' The form closes only after a completed save; the validation exits above leave it open.
		Me.Close()		
		Exit Sub
		
ErrorHandler: 
		' Both branches close file numbers 1 and 2 so a later save can open them again; only the
		' second branch reports the error.
		If Err.Number = 32755 Then
			'Return from save of summary file -- do nothing
			FileClose(1)
			FileClose(2)
			Exit Sub
		ElseIf Err.Number > 0 Then 
			FileClose(1)
			FileClose(2)
			MsgBox("Error - " & Err.Description)
		End If
    End Sub

    ''' <summary>
    ''' Expects file number 2 open for reading the source list and file number 1 open for writing,
    ''' and closes both itself. It has no error handler, so a failure while writing reaches the
    ''' caller's ErrorHandler.
    ''' </summary>
    Public Sub SaveCCUfile()
        Dim strTmp As String
        Dim i As Short

        Do

            ' read through the first comments lines and save them to the new file
            strTmp = LineInput(2)
            ' The first line not starting with "#" ends the loop and is not copied. A source made
            ' only of "#" lines makes LineInput read past the end and raise an error.
            If Not Mid(strTmp, 1, 1) = "#" Then Exit Do
            PrintLine(1, strTmp)
        Loop


        'print scenario comments
        scencom1 = txtComment1.Text
        PrintLine(1, scencom1)
        scencom2 = txtComment2.Text
        PrintLine(1, scencom2)
        scencom3 = txtComment3.Text
        PrintLine(1, scencom3)
        'print first line of crop file (intbegyr, intendyr, i)

        intInpBegYr = Val(txtInpBegYr.Text)
        intInpEndYr = Val(txtInpEndYr.Text)

        ' If neither option is checked, ioption keeps whatever value it already had.
        If CUCalcOption1.Checked Then
            ioption = 1
        ElseIf CUCalcOption5.Checked Then 
            ioption = 5
        End If

        If EffPrecOption0.Checked Then
            iprec = 0
        ElseIf EffPrecOption1.Checked Then 
            iprec = 1
        ElseIf EffPrecOption2.Checked Then 
            iprec = 2
        ElseIf EffPrecOption3.Checked Then 
            iprec = 3
            ' Methods 3 and 4 take one parameter and method 5 takes three, matching the columns
            ' written in the Select Case below.
            cn(1) = Val(EffPrecParam1TextBox.Text)
        ElseIf EffPrecOption4.Checked Then 
            iprec = 4
            cn(1) = Val(EffPrecParam1TextBox.Text)
        ElseIf EffPrecOption5.Checked Then 
            iprec = 5
            cn(1) = Val(EffPrecParam1TextBox.Text)
            cn(2) = Val(EffPrecParam2TextBox.Text)
            cn(3) = Val(EffPrecParam3TextBox.Text)
        End If

        ' For years 1950 and 2005 the line holds 1950 from column 1, 2005 at column 7 and the
        ' description at column 24.
        PrintLine(1, intInpBegYr, TAB(7), intInpEndYr, TAB(24), "- nyr1, nyr2 - begin year, end year of simulation")

        'modified 9/10/2002
        PrintLine(1, Trim(Str(ioption)), TAB(24), "- flag1 - consumptive use option (1=BC, 2="" other uses"", 3=PM, 4=Hargreaves, 5=ASCE Standardized Penman-Monteith)")

        Select Case iprec
            Case 0, 1, 2
                PrintLine(1, Trim(Str(iprec)), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
            Case 3, 4
                PrintLine(1, Trim(Str(iprec)), TAB(5), Trim(Str(cn(1))), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
            Case 5
                PrintLine(1, Trim(Str(iprec)), TAB(5), Trim(Str(cn(1))), TAB(13), Trim(Str(cn(2))), TAB(21), Trim(Str(cn(3))), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
            Case Else
                PrintLine(1, Trim(Str(iprec)), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
        End Select


        PrintLine(1, Trim(Str(iclim)), TAB(24), "- iclim - model analysis type (0=climate station scenario (unit CU), 1=structure scenario)")

        'Added 9/19/2002 as part of change to isuply
        iwatsup = 0
        If optionWatSupYes.Checked Then iwatsup = 1
        If optionWatRtYes.Checked Then iwatsup = 2
        If optionGWYes.Checked Then iwatsup = 4

        PrintLine(1, Trim(Str(iwatsup)), TAB(24), "- isuply - water supply option (0=none (PCU only), 1=water supply limited by structure, 2=water rights considered, 4=ground water)")

        'Added 9/26/2002
        If optionBasicInpSum.Checked = False And optionDetailInpSum.Checked = True Then
            inpsum = 1
        ElseIf optionBasicInpSum.Checked = True And optionDetailInpSum.Checked = False Then 
            inpsum = 0
        End If

        PrintLine(1, Trim(Str(inpsum)), TAB(24), "- sout - type of input summary (*.sum) output file (0 = basic, 1 = detailed)")


        PrintLine(1, Trim(Str(TMPismsw)), TAB(24), "- ism - consider soil moisture (0=do not consider soil mosture, 1=consider-user initialized, 2=consider-run presimulation to initialize)")

        ' With iwatsup 2 or 4 all three initial fractions are written; with 0 or 1 only the senior
        ' value is used and junior and other are written as 0.0.
        If iwatsup >= 2 Then
            PrintLine(1, VB6.Format(Trim(Str(TMPis1)), "0.0"), TAB(6), VB6.Format(Trim(Str(TMPis2)), "0.0"), TAB(11), VB6.Format(Trim(Str(TMPis3)), "0.0"), TAB(24), "- initial soil moisture content for senior, junior, other parcels (fraction of capacity for each type)")
        End If
        If iwatsup <= 1 Then
            PrintLine(1, VB6.Format(Trim(Str(TMPis1)), "0.0"), TAB(6), "0.0", TAB(11), "0.0", TAB(24), "- initial soil moisture content for senior, junior, other parcels (fraction of capacity for each type)")
        End If

        PrintLine(1, Trim(Str(TMPiprytsm)), TAB(24), "- iprytsm - operate soil moisture (0=by proration, 1=by priority)")

        PrintLine(1, Trim(Str(TMPismcar)), TAB(24), "- ismcar - default annual carry over soil moisture coefficient (fraction)")

        ' If none of Option1 to Option3 is checked, iout1 and iflood keep their previous values.
        If Option1.Checked Then
            iout1 = 1
            iflood = 0
        ElseIf Option2.Checked Then 
            iout1 = 2
            iflood = 0
        ElseIf Option3.Checked Then 
            iout1 = 3
            If FourWBCheck.CheckState = System.Windows.Forms.CheckState.Checked Then
                iout1 = 4
                ' The structure ID is the first 12 characters of the selected combo item, trimmed;
                ' the Save As handler refuses to save with no selection.
                s4WBStrID = Trim(Mid(VB6.GetItemString(FourWBCombo, FourWBCombo.SelectedIndex), 1, 12))
            End If
            iflood = 0
            If SubIrrCheckBox.Checked Then
                'count flooded crops
                If Combo1.Text <> "" Then
                    iflood = iflood + 1
                    strRepCrop(iflood) = Trim(Combo1.Text.ToUpper)
                End If
                If Combo2.Text <> "" Then
                    iflood = iflood + 1
                    strRepCrop(iflood) = Trim(Combo2.Text.ToUpper)
                End If
                If Combo3.Text <> "" Then
                    iflood = iflood + 1
                    strRepCrop(iflood) = Trim(Combo3.Text.ToUpper)
                End If
                If Combo4.Text <> "" Then
                    iflood = iflood + 1
                    strRepCrop(iflood) = Trim(Combo4.Text.ToUpper)
                End If
                If Combo5.Text <> "" Then
                    iflood = iflood + 1
                    strRepCrop(iflood) = Trim(Combo5.Text.ToUpper)
                End If
            End If
        End If

        ' Level 4 writes "4", a space and the structure ID in the first field; an iout1 outside 1
        ' to 4 writes no typout line.
        Select Case iout1
            Case 1, 2, 3
                PrintLine(1, Trim(Str(iout1)), TAB(24), "- typout - output report level (0=*.sum, 1=0 + *.iwr, *.wsl, 2=1 + *swb, 3=2 + *.dwb, 4=3 + *.4wb)")
            Case 4
                PrintLine(1, CStr((Trim(Str(iout1))) & Space(1) & Trim(s4WBStrID)), TAB(24), "- typout - output report level (0=*.sum, 1=0 + *.iwr, *.wsl, 2=1 + *swb, 3=2 + *.dwb, 4=3 + *.4wb)")
        End Select


        PrintLine(1, Trim(Str(iflood)), TAB(24), "- iflood - number of subirrigated crops; if iflood>1 then read iflood lines of crop names")
        ' One crop name per line follows the count, in the order packed above.
        If iflood > 0 Then
            For i = 1 To iflood
                PrintLine(1, strRepCrop(i), TAB(24), "- iflood lines of crop names")
            Next i
        End If

        ' An indeterminate check state leaves iddc at its previous value.
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            iddc = 1
        ElseIf Check2.CheckState = System.Windows.Forms.CheckState.Unchecked Then 
            iddc = 0
        End If

        PrintLine(1, Trim(Str(iddc)), TAB(24), "- ddscw - switch to create StateMod format output (0=no, 1=yes-in calendar year, 2=yes-in water year)")

        PrintLine(1, Trim(Str(TMPidaily)), TAB(24), "- idaily - operate daily precprocessor (1=daily diversions w/ daily admin, 2=daily div w/ mo admin, 3=daily div w/ single admin, 4=mo div w/ mo admin, 5=mo div w/ single admin)")

        PrintLine(1, VB6.Format(TMPiwrad, "#####0.00000"), TAB(24), "- administration number for CU by priority")

        ' With no drain button checked, 0 is written.
        If Drain0RadioButton.Checked Then
            idrain = 0
        ElseIf Drain1RadioButton.Checked Then 
            idrain = 1
        ElseIf Drain2RadioButton.Checked Then 
            idrain = 2
        Else
            idrain = 0
        End If

        PrintLine(1, VB6.Format(Trim(Str(idrain)), ""), TAB(24), "- idrain, consider supply from drains; =0=none, 1=allowed, 2=allowed with negatives")

        ' With no fill button checked, 0 is written.
        If FillNoneRadioButton.Checked Then
            imiss2 = 0
        ElseIf FillAggrStrRadioButton.Checked Then 
            imiss2 = 1
        ElseIf FillAllRadioButton.Checked Then 
            imiss2 = 2
        ElseIf FillClimDiv0RadioButton.Checked Then 
            imiss2 = 3
        ElseIf FillClimOnlyRadioButton.Checked Then 
            imiss2 = 4
        ElseIf FillDiv0RadioButton.Checked Then 
            imiss2 = 5
        Else
            imiss2 = 0
        End If

        PrintLine(1, VB6.Format(Trim(Str(imiss2)), ""), TAB(24), "- imiss, missing data fill options: 0=none, 1=Fill div using avg shortage, 2=Fill clim w/ hist avg & div w/ hist avg, 3=Fill clim w/ hist avg & div w/ 0, 4=Fill clim w/ hist avg & do not fill div, 5=Fill div w/ 0 & do not fill clim")

        ' Both files are closed here, before the scenario dialog, so the caller does not close
        ' them on success.
        FileClose(1)
        FileClose(2)

        ' scenfl passes the new list name to frmScenSave, which is shown modally, so this method
        ' returns only after that dialog closes.
        scenfl = ccufile
        My.Forms.frmScenSave.ShowDialog()

    End Sub
	''' <summary>
	''' Subirrigation and the fourth water-balance report apply only to report level 3, the only
	''' level under which SaveCCUfile reads them. Disabling the controls does not clear their check
	''' state.
	''' </summary>
	Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
		If Option3.Checked Then
			SubIrrCheckBox.Enabled = True
			FourWBCheck.Enabled = True
		Else
			SubIrrCheckBox.Enabled = False
			FourWBCheck.Enabled = False
		End If
	End Sub

    Public Sub optionWatSupYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionWatSupYes.CheckedChanged
        If optionWatSupYes.Checked = True Then
            ' Unchecking the button here raises CheckedChanged again with Checked False, which
            ' runs the Else branch and resets the dependent controls.
            If ddhfile = "" Or ipyfile = "" Then
                optionWatSupYes.Checked = False
                MyMsgBoxPrompt = "Must add a Historical Direct Diversion (*.ddh) and Irrigation Parameter Yearly Data (*.ipy) files to the Input File List before selecting this option."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Else
                TMPiwatsup = 1
                ' The soil moisture box is re-checked when TMPismsw is 1, and its edit button is
                ' enabled only while the box is both checked and enabled.
                If TMPismsw = 1 Then
                    chkSM.CheckState = System.Windows.Forms.CheckState.Checked
                End If
                chkSM.Enabled = True
                If chkSM.CheckState = System.Windows.Forms.CheckState.Checked And chkSM.Enabled = True Then
                    cmdEditSM.Enabled = True
                Else
                    cmdEditSM.Enabled = False
                End If

                Drain0RadioButton.Enabled = True
                Drain1RadioButton.Enabled = True
                Drain2RadioButton.Enabled = True

                Option1.Enabled = True
                Option2.Enabled = True
                Option3.Enabled = True
                ' This restores the report level previously kept in iout1; any other value leaves
                ' the current selection as it is.
                If iout1 = 1 Then
                    Option1.Checked = True
                ElseIf iout1 = 2 Then 
                    Option2.Checked = True
                ElseIf iout1 = 3 Then 
                    Option3.Checked = True
                End If

            End If
        Else
            ' Without water supply, the water rights and ground water options are set to No,
            ' report level 1 is forced, and drains are set to none and locked.
            TMPiwatsup = 0
            optionGWNo.Checked = True
            optionWatRtNo.Checked = True

            cmdDailyProcessingSwitch.Enabled = False

            chkSM.Enabled = False
            ' chkSM was just disabled, so this condition is false and cmdEditSM always ends up
            ' disabled here.
            If chkSM.CheckState = System.Windows.Forms.CheckState.Checked And chkSM.Enabled = True Then
                cmdEditSM.Enabled = True
            Else
                cmdEditSM.Enabled = False
            End If

            Option1.Enabled = True
            Option1.Checked = True
            Option2.Enabled = False
            Option3.Enabled = False

            Drain0RadioButton.Checked = True
            Drain0RadioButton.Enabled = False
            Drain1RadioButton.Enabled = False
            Drain2RadioButton.Enabled = False
        End If
    End Sub
End Class
