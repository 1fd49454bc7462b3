Option Strict Off
Option Explicit On
Friend Class frmClimControl
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set True for the whole of frmClimControl_Load so the CheckedChanged handlers skip their
    ''' precipitation-file checks and message boxes while the saved options are restored. The
    ''' handlers still fill or clear the parameter boxes during that time.
    ''' </summary>
    Dim Initialize As Boolean

    'Triggered when Effective Precip Option is changed
    Private Sub EffPrecOption0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption0.CheckedChanged
        If eventSender.Checked Then
            'Disable associated parameters
            Me.EffPrecParamLabel.Text = ""
            Me.EffPrecParamLabel.Enabled = False
            Me.EffPrecParam1TextBox.Text = ""
            ' The boxes take system colours, so they follow the colour scheme: the inactive border
            ' colour for disabled boxes and the window colour for enabled ones.
            Me.EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam1TextBox.Enabled = False
            Me.EffPrecParam2TextBox.Text = ""
            Me.EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam2TextBox.Enabled = False
            Me.EffPrecParam3TextBox.Text = ""
            Me.EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam3TextBox.Enabled = False
        End If
    End Sub

    'Triggered when Effective Precip Option is changed
    Private Sub EffPrecOption1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption1.CheckedChanged
        If eventSender.Checked Then
            'Check if a proper file is loaded for the option selected
            If Initialize = False Then
                ' Only ioption 1 and 5 have a file check. For any other value the method is
                ' accepted.
                Select Case ioption
                    Case 1 'Monthly Blaney-Criddle ET Method
                        If pptfile = "" Then
                            MsgBox("Unable to select effective precipitation method 1 until a monthly precipitation file is defined.")
                            ' Checking option 0 runs EffPrecOption0_CheckedChanged at once and
                            ' unchecks this button. The lines below then clear the same fields
                            ' again.
                            Me.EffPrecOption0.Checked = True
                        End If
                    Case 5 'Daily ASCE Standardized Penman-Monteith ET Method
                        If pdyfile = "" Then
                            MsgBox("Unable to select effective precipitation method 1 until a daily precipitation file is defined.")
                            Me.EffPrecOption0.Checked = True
                        End If
                End Select
            End If
            'Disable associated parameters
            Me.EffPrecParamLabel.Text = ""
            Me.EffPrecParamLabel.Enabled = False
            Me.EffPrecParam1TextBox.Text = ""
            Me.EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam1TextBox.Enabled = False
            Me.EffPrecParam2TextBox.Text = ""
            Me.EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam2TextBox.Enabled = False
            Me.EffPrecParam3TextBox.Text = ""
            Me.EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam3TextBox.Enabled = False
        End If
    End Sub

    'Triggered when Effective Precip Option is changed
    Private Sub EffPrecOption2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption2.CheckedChanged
        If eventSender.Checked Then
            'Check if a proper file is loaded for the option selected
            If Initialize = False Then
                Select Case ioption
                    Case 1 'Monthly Blaney-Criddle ET Method
                        If pptfile = "" Then
                            MsgBox("Unable to select effective precipitation method 2 until a monthly precipitation file is defined.")
                            Me.EffPrecOption0.Checked = True
                        End If
                    Case 5 'Daily ASCE Standardized Penman-Monteith ET Method
                        If pdyfile = "" Then
                            MsgBox("Unable to select effective precipitation method 2 until a daily precipitation file is defined.")
                            Me.EffPrecOption0.Checked = True
                        End If
                End Select
            End If
            'Disable associated parameters
            Me.EffPrecParamLabel.Text = ""
            Me.EffPrecParamLabel.Enabled = False
            Me.EffPrecParam1TextBox.Text = ""
            Me.EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam1TextBox.Enabled = False
            Me.EffPrecParam2TextBox.Text = ""
            Me.EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam2TextBox.Enabled = False
            Me.EffPrecParam3TextBox.Text = ""
            Me.EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam3TextBox.Enabled = False
        End If
    End Sub

    'Triggered when Effective Precip Option is changed
    Private Sub EffPrecOption3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption3.CheckedChanged
        If eventSender.Checked Then
            'Check if a proper file is loaded for the option selected
            If Initialize = False Then
                Select Case ioption
                    Case 1 'Monthly Blaney-Criddle ET Method
                        MsgBox("Effective precipitation method 3 is not valid for monthly Blaney-Criddle ET Method.")
                        EffPrecOption0.Checked = True
                    Case 5 'Daily ASCE Standardized Penman-Monteith ET Method
                        If pdyfile = "" Then
                            MsgBox("Unable to select effective precipitation method 3 until a daily precipitation file is defined.")
                            Me.EffPrecOption0.Checked = True
                        End If
                End Select
                If Not Me.EffPrecOption3.Checked Then Exit Sub
            End If
            'Enable associated parameters
            Me.EffPrecParamLabel.Text = "Daily precip. max (in):"
            Me.EffPrecParamLabel.Enabled = True
            Me.EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
            ' iprec holds the loaded or last saved method, not the current selection, so cn(1) is
            ' shown only when returning to that method. For example, with loaded iprec 3 and cn(1)
            ' 2.5, choosing method 4 shows an empty box and choosing 3 again shows 2.5.
            If iprec = 3 Then
                Me.EffPrecParam1TextBox.Text = CStr(cn(1))
            Else
                Me.EffPrecParam1TextBox.Text = ""
            End If
            Me.EffPrecParam1TextBox.Enabled = True
            Me.EffPrecParam2TextBox.Text = ""
            Me.EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam2TextBox.Enabled = False
            Me.EffPrecParam3TextBox.Text = ""
            Me.EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam3TextBox.Enabled = False
        End If
    End Sub

    'Triggered when Effective Precip Option is changed
    Private Sub EffPrecOption4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption4.CheckedChanged
        If eventSender.Checked Then
            'Check if a proper file is loaded for the option selected
            If Initialize = False Then
                Select Case ioption
                    Case 1 'Monthly Blaney-Criddle ET Method
                        MsgBox("Effective precipitation method 4 is not valid for monthly Blaney-Criddle ET Method.")
                        Me.EffPrecOption0.Checked = True
                    Case 5 'Daily ASCE Standardized Penman-Monteith ET Method
                        If pdyfile = "" Then
                            MsgBox("Unable to select effective precipitation method 4 until a daily precipitation file is defined.")
                            Me.EffPrecOption0.Checked = True
                        End If
                End Select
                If Not Me.EffPrecOption4.Checked Then Exit Sub
            End If
            'Enable associated parameters
            Me.EffPrecParamLabel.Text = "Precip. fraction (0.0-1.0):"
            Me.EffPrecParamLabel.Enabled = True
            Me.EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
            If iprec = 4 Then
                Me.EffPrecParam1TextBox.Text = CStr(cn(1))
            Else
                Me.EffPrecParam1TextBox.Text = ""
            End If
            Me.EffPrecParam1TextBox.Enabled = True
            Me.EffPrecParam2TextBox.Text = ""
            Me.EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam2TextBox.Enabled = False
            Me.EffPrecParam3TextBox.Text = ""
            Me.EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
            Me.EffPrecParam3TextBox.Enabled = False
        End If
    End Sub

    'Triggered when Effective Precip Option is changed
    Private Sub EffPrecOption5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption5.CheckedChanged
        If eventSender.Checked Then
            'Check if a proper file is loaded for the option selected
            If Initialize = False Then
                Select Case ioption
                    Case 1 'Monthly Blaney-Criddle ET Method
                        MsgBox("Effective precipitation method 5 is not valid for monthly Blaney-Criddle ET Method.")
                        Me.EffPrecOption0.Checked = True
                    Case 5 'Daily ASCE Standardized Penman-Monteith ET Method
                        If pdyfile = "" Then
                            MsgBox("Unable to select effective precipitation method 5 until a daily precipitation file is defined.")
                            Me.EffPrecOption0.Checked = True
                        End If
                End Select
                If Not Me.EffPrecOption5.Checked Then Exit Sub
            End If
            'Enable associated parameters
            Me.EffPrecParamLabel.Text = "Curve numbers (I, II, III):"
            Me.EffPrecParamLabel.Enabled = True
            Me.EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
            ' The three curve numbers come from cn(1) to cn(3) only when iprec is already 5.
            ' Otherwise all three boxes start empty and must be filled before a save.
            If iprec = 5 Then
                Me.EffPrecParam1TextBox.Text = CStr(cn(1))
                Me.EffPrecParam2TextBox.Text = CStr(cn(2))
                Me.EffPrecParam3TextBox.Text = CStr(cn(3))
            Else
                Me.EffPrecParam1TextBox.Text = ""
                Me.EffPrecParam2TextBox.Text = ""
                Me.EffPrecParam3TextBox.Text = ""
            End If
            Me.EffPrecParam1TextBox.Enabled = True
            Me.EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.Window
            Me.EffPrecParam2TextBox.Enabled = True
            Me.EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.Window
            Me.EffPrecParam3TextBox.Enabled = True
        End If
    End Sub

    'Triggered on form load
    Private Sub frmClimControl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Const TABCtlHeight As Short = 300

        Dim i As Short
        Dim iRet As Short

        'Block events triggered by setting of variables
        Initialize = True

        'Determine if this code is for input file or output file
        ReserveCheck(ccufile)
        ' flgFN = 1 after ReserveCheck on the loaded file disables Save and leaves only Save As,
        ' which refuses a name that sets the same flag.
        If flgFN = 1 Then
            Me.mnuSave.Enabled = False
        End If


        Me.Width = 584
        Me.Height = 410
        Me.TabStripclim.Height = TABCtlHeight
        ' All panels get the same bounds and sit on top of each other, so the visible one is
        ' chosen by z-order. This moves the second panel from its designer position onto the
        ' first. The form is loaded again each time it is shown, so its tabs are laid anew.
        TabStripclim.TabPages.Clear()
        For i = 0 To Me.fraTabclim.Count - 1
            With fraTabclim(i)
                .SetBounds(20, 89, 528, 212)
            End With
            ' The strip's tabs take their captions from the panels they switch.
            TabStripclim.TabPages.Add(fraTabclim(i).Text)
        Next i

        fraTabclim(0).BringToFront()

        'Set values
        Me.txtComent1.Text = scencom1
        Me.txtComent2.Text = scencom2
        Me.txtComent3.Text = scencom3
        Me.lblRecBegYr.Text = CStr(intRecBegYr)
        Me.lblRecEndYr.Text = CStr(intRecEndYr)
        Me.txtInpBegYr.Text = CStr(intInpBegYr)
        Me.txtInpEndYr.Text = CStr(intInpEndYr)

        'Disable all options
        Me.CUCalcOption1.Enabled = False
        Me.CUCalcOption1.Checked = False
        Me.CUCalcOption5.Enabled = False
        Me.CUCalcOption5.Checked = False

        'Set Consumptive Use Calculation Method
        Select Case ioption 'IOPTION 1: Monthly Blaney-Criddle ET Method
            '                 2: Monthly Modified Blaney-Criddle ET Method
            '                 3: Monthly Pochop ET Method
            '                 4: ?
            '                 5: Daily ASCE Standardized Penman-Monteith ET Method
            Case 0 'None selected yet
            Case 1 'Monthly Blaney-Criddle ET Method
                Me.CUCalcOption1.Enabled = True
                Me.CUCalcOption1.Checked = True
                Me.CUCalcOption5.Enabled = False
                Me.CUCalcOption5.Checked = False
            Case 5 'Daily ASCE Standardized Penman-Monteith ET Method
                Me.CUCalcOption1.Enabled = False
                Me.CUCalcOption1.Checked = False
                Me.CUCalcOption5.Enabled = True
                Me.CUCalcOption5.Checked = True
        End Select

        'Disable all options
        Me.EffPrecOption0.Enabled = False
        Me.EffPrecOption0.Checked = False
        Me.EffPrecOption1.Enabled = False
        Me.EffPrecOption1.Checked = False
        Me.EffPrecOption2.Enabled = False
        Me.EffPrecOption2.Checked = False
        Me.EffPrecOption3.Enabled = False
        Me.EffPrecOption3.Checked = False
        Me.EffPrecOption4.Enabled = False
        Me.EffPrecOption4.Checked = False
        Me.EffPrecOption5.Enabled = False
        Me.EffPrecOption5.Checked = False

        'Set Type of Model Analysis
        Select Case iclim
            ' Only iclim 0 is handled; any other value goes to the error branch below.
            Case 0 'Unit Demand
                Select Case ioption 'IOPTION 1: Monthly Blaney-Criddle ET Method
                    '                 2: Monthly Modified Blaney-Criddle ET Method
                    '                 3: Monthly Pochop ET Method
                    '                 4: ?
                    '                 5: Daily ASCE Standardized Penman-Monteith ET Method
                    Case 1 'Monthly Blaney-Criddle ET Method
                        Me.EffPrecOption0.Enabled = True
                        Me.EffPrecOption1.Enabled = True
                        Me.EffPrecOption2.Enabled = True
                        ' Under the monthly method, options 3 to 5 stay disabled. A loaded iprec
                        ' of 3 to 5 is still shown checked with a warning, but once the user picks
                        ' another method it can't be selected again.
                        Select Case iprec
                            'Precip methods
                            'IPREC = 0 No effective precipitation segregation - old style
                            'IPREC = 1 SCS TR21 effective precipitation method
                            'IPREC = 2 RENLEVAN effective precipitation method
                            'IPREC = 3 Any daily precip greater than max daily, count
                            '          the excess as effective precip
                            'IPREC = 4 Effective precipitation is cn(1)*ppt; cn(1) is
                            '          a fraction between 0 and 1
                            'IPREC = 5 SCS NEH Part 623.6 (210-VI-NEH 623, August 1993)
                            Case 0 'None
                                Me.EffPrecOption0.Checked = True
                            Case 1 'SCS TR21
                                Me.EffPrecOption1.Checked = True
                            Case 2 'RENLEVAN
                                Me.EffPrecOption2.Checked = True
                            Case 3
                                Me.EffPrecOption3.Checked = True
                                MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.")
                            Case 4
                                Me.EffPrecOption4.Checked = True
                                MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.")
                            Case 5
                                Me.EffPrecOption5.Checked = True
                                MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.")
                            ' With an unknown iprec no option is checked, so a later save writes
                            ' iprec -999.
                            Case Else
                                MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid. Please select a valid effective precipitation method.")
                        End Select
                    Case 2 'Monthly Modified Blaney-Criddle ET Method - not valid
                        iRet = MsgBox("StateCUI Internal Code Error [frmClimControl.Load.ioption=2]")
                        If Debugger.IsAttached Then Stop
                    Case 3 'Monthly Pochop ET Method - not valid
                        iRet = MsgBox("StateCUI Internal Code Error [frmClimControl.Load.ioption=3]")
                        If Debugger.IsAttached Then Stop
                    Case 4 '??? - not valid
                        iRet = MsgBox("StateCUI Internal Code Error [frmClimControl.Load.ioption=4]")
                        If Debugger.IsAttached Then Stop
                    Case 5 'Daily ASCE Standardized Penman-Monteith ET Method
                        Me.EffPrecOption0.Enabled = True
                        Me.EffPrecOption1.Enabled = True
                        Me.EffPrecOption2.Enabled = True
                        Me.EffPrecOption3.Enabled = True
                        Me.EffPrecOption4.Enabled = True
                        Me.EffPrecOption5.Enabled = True
                        Select Case iprec
                            'Precip methods
                            'IPREC = 0 No effective precipitation segregation - old style
                            'IPREC = 1 SCS TR21 effective precipitation method
                            'IPREC = 2 RENLEVAN effective precipitation method
                            'IPREC = 3 Any daily precip greater than max daily, count
                            '          the excess as effective precip
                            'IPREC = 4 Effective precipitation is cn(1)*ppt; cn(1) is
                            '          a fraction between 0 and 1
                            'IPREC = 5 SCS NEH Part 623.6 (210-VI-NEH 623, August 1993)
                            Case 0 'None
                                Me.EffPrecOption0.Checked = True
                            Case 1 'SCS TR21
                                Me.EffPrecOption1.Checked = True
                            Case 2 'RENLEVAN
                                Me.EffPrecOption2.Checked = True
                            Case 3
                                Me.EffPrecOption3.Checked = True
                            Case 4
                                Me.EffPrecOption4.Checked = True
                            Case 5
                                Me.EffPrecOption5.Checked = True
                            Case Else
                                iRet = MsgBox("StateCUI Internal Code Error [frmClimControl.Load.iprec=invalid]")
                                If Debugger.IsAttached Then Stop
                        End Select
                    Case Else
                        iRet = MsgBox("StateCUI Internal Code Error [frmClimControl.Load.ioption=invalid]")
                        If Debugger.IsAttached Then Stop
                End Select
            Case Else
                iRet = MsgBox("StateCUI Internal Code Error [frmClimControl.Load.iclim=invalid]")
                If Debugger.IsAttached Then Stop
        End Select

        'Re-enable events triggered by setting of variables
        Initialize = False
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        'Destroy current object allocated to this form
        Me.Close()
    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click

        'Store filename to be used on frmInputFileInfo.Form_Load()
        InpFile1 = ccufile

        'View current input file info
        frmInputFileInfo.Show()

    End Sub
    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        PrintForm1.Print()

    End Sub

    ''' <summary>
    ''' Reads the options back from the form and checks the parameters, precipitation files and
    ''' years, then writes through Save and SaveCCUfile. SaveCCUfile opens no file, so it has to
    ''' stay after Save. iprec and ioption are assigned before the later checks, so an exit on a bad
    ''' year still leaves them at the new values.
    ''' </summary>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        Dim k As Integer
        Dim iret As Integer

        On Error GoTo ErrHandler

        'Get Effective Precipitation Option
        If Me.EffPrecOption0.Checked Then
            iprec = 0
        ElseIf Me.EffPrecOption1.Checked Then
            iprec = 1
        ElseIf Me.EffPrecOption2.Checked Then
            iprec = 2
        ElseIf Me.EffPrecOption3.Checked Then
            ' Val gives 0 for empty or non-numeric text, so such text fails along with zero and
            ' negatives. Text after a leading number is ignored, so "1.5x" passes as 1.5.
            If Val(EffPrecParam1TextBox.Text) > 0 Then
                iprec = 3
            Else
                MyMsgBoxPrompt = "Invalid maximum daily precipitation value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        ElseIf Me.EffPrecOption4.Checked Then
            If Val(EffPrecParam1TextBox.Text) > 0 And Val(EffPrecParam1TextBox.Text) <= 1 Then
                iprec = 4
            Else
                MyMsgBoxPrompt = "Invalid daily precipitation fraction value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        ElseIf Me.EffPrecOption5.Checked Then
            ' All three curve numbers must be above 0, so one empty box rejects the save.
            If Val(EffPrecParam1TextBox.Text) > 0 And Val(EffPrecParam2TextBox.Text) > 0 And Val(EffPrecParam3TextBox.Text) > 0 Then
                iprec = 5
            Else
                MyMsgBoxPrompt = "Invalid effective precipitation curve number."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        Else
            ' With no precipitation option checked, iprec -999 skips the file check below and is
            ' written as -999.
            iprec = -999
        End If

        'Get Consumptive Use Calculation Method
        If Me.CUCalcOption1.Checked Then
            ioption = 1
        ElseIf Me.CUCalcOption5.Checked Then
            ioption = 5
        Else
            ioption = -999
        End If

        'Check if options are set to be consistent with input files included
        If iprec > 0 Then 'IPREC = 1,2,3 ....
            ' iprec 0 needs no precipitation file. The file required follows the CU method:
            ' pptfile for 1 and pdyfile for 5.
            If ioption = 1 Then 'CU method = Blaney-Criddle
                If pptfile = "" Then
                    MyMsgBoxPrompt = "Monthly precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Missing file."
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
                End If
            ElseIf ioption = 5 Then 'CU method = Penman-Montieth
                If pdyfile = "" Then
                    MyMsgBoxPrompt = "Daily precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Missing file."
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
                End If
            End If
        End If

        'Check if beginning and ending year are integers
        If Integer.TryParse(txtInpBegYr.Text, k) = False Then
            iret = MsgBox("Error: Invalid start year.")
            Exit Sub
        End If
        If Integer.TryParse(txtInpEndYr.Text, k) = False Then
            iret = MsgBox("Error: Invalid end year.")
            Exit Sub
        End If

        ' The TryParse checks above guarantee the Integer.Parse calls below can't throw. A start
        ' year outside the record is reset to intRecBegYr, so the range check that follows passes
        ' once the text is a number.
        If Integer.TryParse(txtInpBegYr.Text, k) Then
            If k < intRecBegYr Then
                txtInpBegYr.Text = CStr(intRecBegYr)
            ElseIf k > intRecEndYr Then
                txtInpBegYr.Text = CStr(intRecBegYr)
            End If
        Else
            txtInpBegYr.Text = CStr(intRecBegYr)
        End If

        'Check if analysis period start year is within the available record years
        If Integer.Parse(Me.txtInpBegYr.Text) < intRecBegYr Or Integer.Parse(Me.txtInpBegYr.Text) > intRecEndYr Then
            iret = MsgBox("Analysis period start year must be within the available record years.")
            Exit Sub
        End If

        'Reset the analysis period end year if it is outside the available record years
        If Integer.TryParse(Me.txtInpEndYr.Text, k) Then
            ' An end year on either side of the record is reset to intRecEndYr. For example, with
            ' a record of 1950-2010, entering 1940 or 2020 saves 2010.
            If k < intRecBegYr Then
                txtInpEndYr.Text = CStr(intRecEndYr)
            ElseIf k > intRecEndYr Then
                txtInpEndYr.Text = CStr(intRecEndYr)
            End If
        Else
            txtInpEndYr.Text = CStr(intRecEndYr)
        End If

        'Check if analysis period end year is within the available record years
        If Integer.Parse(Me.txtInpEndYr.Text) < intRecBegYr Or Integer.Parse(Me.txtInpEndYr.Text) > intRecEndYr Then
            iret = MsgBox("Analysis period end year must be within the available record years.")
            Exit Sub
        End If

        'Check if analysis period start year is not later than end year
        If Integer.Parse(Me.txtInpBegYr.Text) > Integer.Parse(Me.txtInpEndYr.Text) Then
            ' Equal start and end years pass; only a start later than the end is rejected.
            iret = MsgBox("Analysis period start year must be earlier than analysis period end year.")
            Exit Sub
        End If

        'Change to common base filename
        ExistingFile = ccufile

        'Call the save function, for the parameters - no args
        Save(ExistingFile)

        'Sub to save variables to file
        SaveCCUfile()

        'script for baseflow file editing
        If My.Computer.FileSystem.FileExists("temporar") Then My.Computer.FileSystem.DeleteFile("temporar") 'stops nonerror caused when saving twice in one execution (baseflow)
        Me.Close()
    Exit Sub

ErhandlerDone:
    Exit Sub

ErrHandler:
    ' Error 32755 ends the save without a message. Any other error is shown, and Resume clears it
    ' before leaving through ErhandlerDone.
    If Err.Number = 32755 Then Exit Sub
    FileClose(1)
    FileClose(2)
    If Err.Number > 0 Then MsgBox("Error - " & Err.Description)
    Resume ErhandlerDone

    End Sub
    '--------------------------------------------------------------------------------------------------------
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click


        '* requires a CommonDialog Object with a Name: CommonDialog1Save.
        Dim intInpBegYr1 As Integer 'Flags if user puts a string when an integer value is expected
        Dim response As System.Windows.Forms.DialogResult
        Dim k As Integer
        Dim iret As Integer

        On Error GoTo ErrHandler

        'Get Effective Precipitation Option
        If Me.EffPrecOption0.Checked Then
            iprec = 0
        ElseIf Me.EffPrecOption1.Checked Then
            iprec = 1
        ElseIf Me.EffPrecOption2.Checked Then
            iprec = 2
        ElseIf Me.EffPrecOption3.Checked Then
            If Val(EffPrecParam1TextBox.Text) > 0 Then
                iprec = 3
            Else
                MyMsgBoxPrompt = "Invalid maximum daily precipitation value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        ElseIf Me.EffPrecOption4.Checked Then
            If Val(EffPrecParam1TextBox.Text) > 0 And Val(EffPrecParam1TextBox.Text) <= 1 Then
                iprec = 4
            Else
                MyMsgBoxPrompt = "Invalid daily precipitation fraction value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        ElseIf Me.EffPrecOption5.Checked Then
            If Val(EffPrecParam1TextBox.Text) > 0 And Val(EffPrecParam2TextBox.Text) > 0 And Val(EffPrecParam3TextBox.Text) > 0 Then
                iprec = 5
            Else
                MyMsgBoxPrompt = "Invalid effective precipitation curve number."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        Else
            iprec = -999
        End If

        'Get Consumptive Use Calculation Method
        If Me.CUCalcOption2.Checked Then 'CU Calculation methods are not constrainted by the input files
            ioption = 2 'Currently: This line of code should never activate
        ElseIf Me.CUCalcOption1.Checked Then
            ioption = 1
        ElseIf Me.CUCalcOption5.Checked Then
            ioption = 5
        Else
            ioption = -999
        End If

        'Check if options are set to be consistent with input files included
        If iprec > 0 Then 'IPREC = 1,2,3 ....
            If ioption = 1 Then 'CU method = Blaney-Criddle
                If pptfile = "" Then
                    MyMsgBoxPrompt = "Monthly precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Missing file."
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
                End If
            ElseIf ioption = 5 Then 'CU method = Penman-Montieth
                If pdyfile = "" Then
                    MyMsgBoxPrompt = "Daily precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Missing file."
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
                End If
            End If
        End If

        'Check if beginning and ending year are integers
        If Integer.TryParse(txtInpBegYr.Text, intInpBegYr1) = False Then
            iret = MsgBox("Error: Invalid start year.")
            Exit Sub
        End If
        ' intInpBegYr1 only receives the parse results; the years are read again from the text
        ' boxes below.
        If Integer.TryParse(txtInpEndYr.Text, intInpBegYr1) = False Then
            iret = MsgBox("Error: Invalid end year.")
            Exit Sub
        End If

        'Check if analysis period start year is within the available record years
        If Integer.Parse(Me.txtInpBegYr.Text) < intRecBegYr Or Integer.Parse(Me.txtInpBegYr.Text) > intRecEndYr Then
            ' Unlike mnuSave_Click, the start year is not reset first, so a start year outside the
            ' record is rejected here rather than corrected.
            iret = MsgBox("Analysis period start year must be within the available record years.")
            Exit Sub
        End If


        'Reset the analysis period end year if it is outside the available record years
        If Integer.TryParse(Me.txtInpEndYr.Text, k) Then 'Make sure the string is convertable to an integer
            'Compare the scenario file end year with the available data period start and end years
            If k < intRecBegYr Then
                'Oops somthing screwed up, reset the scenario end year to limit of the available data period
                txtInpEndYr.Text = CStr(intRecEndYr)
            ElseIf k > intRecEndYr Then
                'Oops somthing screwed up, reset the scenario end year to limit of the available data period
                txtInpEndYr.Text = CStr(intRecEndYr)
            End If
        Else
            'Haven't got a clue whats in the scenario file, reset to the available data period end year
            txtInpEndYr.Text = CStr(intRecEndYr)
        End If

        'Check if analysis period end year is within the available record years
        If Integer.Parse(Me.txtInpEndYr.Text) < intRecBegYr Or Integer.Parse(Me.txtInpEndYr.Text) > intRecEndYr Then
            iret = MsgBox("Analysis period end year must be within the available record years.")
            Exit Sub
        End If

        'Check if analysis period start year is not later than end year
        If Integer.Parse(Me.txtInpBegYr.Text) > Integer.Parse(Me.txtInpEndYr.Text) Then
            iret = MsgBox("Analysis period start year must be earlier than analysis period end year.")
            Exit Sub
        End If

        Me.CommonDialog1Save.Filter = "Model Control Options (*.ccu)|*.ccu|All Files (*.*)|*.*" 'input file extension
        Me.CommonDialog1Save.FilterIndex = 1
      RestartLoop:
        Me.CommonDialog1Save.FileName = ""
        Me.CommonDialog1Save.InitialDirectory = datapath
        Me.CommonDialog1Save.Title = "Save CU Input Filelist"
        ' The dialog gives no overwrite warning. FileName is cleared on each pass through
        ' RestartLoop, so a rejected name is not offered again.
        Me.CommonDialog1Save.OverwritePrompt = False
        ' any errors are handled in the ErrHandler section, no need to check here
        response = Me.CommonDialog1Save.ShowDialog()

        ' Cancel returns before any file is written, but iprec and ioption have already been set
        ' from the form.
        If response = System.Windows.Forms.DialogResult.Cancel Then 'User chose Cancel

            If Err.Number = 32755 Then Exit Sub
            If Err.Number > 0 Then MsgBox("Error - " & Err.Description)
            Exit Sub
        End If

        ReserveCheck(Me.CommonDialog1Save.FileName)
        ' A reserved name reopens the dialog instead of saving.
        If flgFN = 1 Then
            MsgBox("Reserved Filename - Select a different filename.")
            GoTo RestartLoop
        End If

        'change to common base filename
        ExistingFile = ccufile
        NewFileName = Me.CommonDialog1Save.FileName

        'call the save function, for the parameters, given source and destination files
        SaveAs(ExistingFile, NewFileName)

        ' A flgReplace of 0 after SaveAs sends the user back to the file dialog. ccufile changes
        ' only when it is non-zero, so a later Save writes to the new file.
        If flgReplace = 0 Then GoTo RestartLoop
        'change to new file name (in case a Save is asked for later)
        ccufile = NewFileName

        'Save values to file
        SaveCCUfile()

        'script for baseflow file editing
        If My.Computer.FileSystem.FileExists("temporar") Then My.Computer.FileSystem.DeleteFile("temporar") 'stops nonerror caused when saving twice in one execution (baseflow)
        Me.Close()
    Exit Sub

ErhandlerDone:
    Exit Sub

ErrHandler:
    If Err.Number = 32755 Then Exit Sub  'user chose Cancel
    FileClose(1)
    FileClose(2)
    If Err.Number > 0 Then MsgBox("Error - " & Err.Description)
    Resume ErhandlerDone

    End Sub
    '--------------------------------------------------------------------------------------------------------
    Private Sub TabStripclim_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabStripclim.ClickEvent
        ' The -1 maps the tab strip index onto fraTabclim, which starts at 0. For example, the
        ' second tab, index 2, brings fraTabclim(1) to the front.
        fraTabclim(TabStripclim.SelectedItem.Index - 1).BringToFront()
    End Sub

    'Triggered when leaving focus
    Private Sub txtInpBegYr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInpBegYr.Validating
        ' Setting Cancel keeps focus in the box. The value is reset to intRecBegYr for a year on
        ' either side of the record and for text that is not a number. For example, with a record
        ' of 1950-2010, 2020 becomes 1950.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim k As Integer

        If Integer.TryParse(Me.txtInpBegYr.Text, k) Then
            Select Case k
                Case Is < intRecBegYr
                    Cancel = True
                    MsgBox("Analysis period start year must be within the available record years. Value reset.")
                    Me.txtInpBegYr.Text = CStr(intRecBegYr)
                Case Is > intRecEndYr
                    Cancel = True
                    MsgBox("Analysis period start year must be within the available record years. Value reset.")
                    Me.txtInpBegYr.Text = CStr(intRecBegYr)
            End Select
        Else
            Cancel = True
            MsgBox("Invalid analysis period start year. Value reset.")
            Me.txtInpBegYr.Text = CStr(intRecBegYr)
        End If

        eventArgs.Cancel = Cancel
    End Sub

    'Triggered when leaving focus
    Private Sub txtInpEndYr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInpEndYr.Validating
        ' Same rule as the start year, but every rejected value resets to intRecEndYr.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim constraintYr1 As Integer

        'Check if sceario file end year is valid
        If Integer.TryParse(Me.txtInpEndYr.Text, constraintYr1) Then
            Select Case constraintYr1
                Case Is < intRecBegYr
                    Cancel = True
                    MsgBox("Analysis period end year must be within the available record years. Value reset.")
                    Me.txtInpEndYr.Text = CStr(intRecEndYr)
                Case Is > intRecEndYr
                    Cancel = True
                    MsgBox("Analysis period end year must be within the available record years. Value reset.")
                    Me.txtInpEndYr.Text = CStr(intRecEndYr)
            End Select
        Else
            Cancel = True
            MsgBox("Invalid analysis period end year. Value reset.")
            Me.txtInpEndYr.Text = CStr(intRecEndYr)
        End If

        eventArgs.Cancel = Cancel
    End Sub
    '--------------------------------------------------------------------------------------------------------
    Sub SaveCCUfile()
        ' SaveCCUfile opens no file. It reads file number 2, writes file number 1 and closes both,
        ' so both must already be open when it is called. Only the leading lines starting with "#"
        ' are copied. The first other line read is dropped, and the lines written below take the
        ' place of the rest of file 2.
        Dim temp As String

        'Read all commented lines from file (until first data line is found or EOF)
        Do
            temp = LineInput(2)
            If Mid(temp, 1, 1) <> "#" Then Exit Do
            PrintLine(1, temp)
        Loop

        scencom1 = Me.txtComent1.Text
        PrintLine(1, scencom1)

        scencom2 = Me.txtComent2.Text
        PrintLine(1, scencom2)

        scencom3 = Me.txtComent3.Text
        PrintLine(1, scencom3)

        ' CShort holds years up to 32767. Both save paths have already checked this text as an
        ' Integer within the record years.
        intInpBegYr = CShort(Me.txtInpBegYr.Text)
        intInpEndYr = CShort(Me.txtInpEndYr.Text)

        'Get Consumptive Use Calculation Method
        If Me.CUCalcOption2.Checked Then 'CU Calculation methods are not constrainted by the input files
            ioption = 2 'Currently: This line of code should never activate
        ElseIf Me.CUCalcOption1.Checked Then
            ioption = 1
        ElseIf Me.CUCalcOption5.Checked Then
            ioption = 5
        End If

        'Get Effective Precipitation Option
        If Me.EffPrecOption0.Checked Then
            iprec = 0
        ElseIf Me.EffPrecOption1.Checked Then
            iprec = 1
        ElseIf Me.EffPrecOption2.Checked Then
            iprec = 2
        ElseIf Me.EffPrecOption3.Checked Then
            iprec = 3
            ' cn is updated only for methods 3 to 5. For 0 to 2 it keeps its old values, which are
            ' not written.
            cn(1) = CSng(Val(Me.EffPrecParam1TextBox.Text))
        ElseIf Me.EffPrecOption4.Checked Then
            iprec = 4
            cn(1) = CSng(Val(Me.EffPrecParam1TextBox.Text))
        ElseIf Me.EffPrecOption5.Checked Then
            iprec = 5
            cn(1) = CSng(Val(Me.EffPrecParam1TextBox.Text))
            cn(2) = CSng(Val(Me.EffPrecParam2TextBox.Text))
            cn(3) = CSng(Val(Me.EffPrecParam3TextBox.Text))
        End If

        ' The begin year starts the line, the end year is placed at column 7, and the description
        ' at column 40.
        PrintLine(1, intInpBegYr, TAB(7), intInpEndYr, TAB(40), "- nyr1, nyr2 - begin year, end year of simulation")
        PrintLine(1, Trim(Str(ioption)), TAB(40), "- flag1 - consumptive use option (1=BC, 2=""other uses"", 3=PM, 4=Hargreaves, 5=ASCE Standardized Penman-Monteith)")
        Select Case iprec
            Case 0, 1, 2
                ' Str puts a space before non-negative numbers, so Str(5) is " 5". Trim removes
                ' that space so each flag starts in column 1, and TAB(40) lines up the trailing
                ' description.
                PrintLine(1, Trim(Str(iprec)), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=RENLEVAN monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
            Case 3, 4
                PrintLine(1, Trim(Str(iprec)), TAB(5), Trim(Str(cn(1))), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=RENLEVAN monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
            Case 5
                ' Curve numbers go to columns 5, 13 and 21. For example, 70, 85 and 95 print as "5
                ' 70      85      95", with the description starting at column 40.
                PrintLine(1, Trim(Str(iprec)), TAB(5), Trim(Str(cn(1))), TAB(13), Trim(Str(cn(2))), TAB(21), Trim(Str(cn(3))), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=RENLEVAN monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
            Case Else
                PrintLine(1, Trim(Str(iprec)), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=RENLEVAN monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
        End Select
        ' iclim is written back as loaded; this form never changes it.
        PrintLine(1, Trim(Str(iclim)), TAB(40), "- iclim - model analysis type (0=climate station scenario (unit CU), 1=structure scenario)")
        FileClose(1)

        FileClose(2)

        'save scenario control data
        scenfl = ccufile
        ' After Save As, ccufile already holds the new name, so scenfl follows it. The dialog is
        ' modal, so the caller's Me.Close runs only after it returns.
        frmScenSave.ShowDialog()
        Exit Sub

    End Sub
End Class
