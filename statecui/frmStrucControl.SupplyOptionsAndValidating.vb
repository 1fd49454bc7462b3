' Reacts to option buttons, check boxes and text-box edits on the control form. It keeps dependent
' controls consistent and refuses choices that the listed input files cannot support. The
' groundwater and water-rights handlers each require certain form-level file paths to be
' non-empty. Each stores a mode code in TMPiwatsup and disables the other option pair, so the two
' modes can't be chosen together. Check-box handlers tie combo boxes to the box's checked and
' enabled state. Validating handlers parse year and effective-precipitation entries, reset bad
' values with a message, and then either cancel the focus change or call Focus() to draw the user
' back.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.OleDb
Imports System.IO
Partial Friend Class frmStrucControl
    Inherits System.Windows.Forms.Form

    Private Sub optionGWYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionGWYes.CheckedChanged

        If optionGWYes.Checked Then
            ' The Or test means one missing path is enough to refuse; for example, ddhfile set but
            ' ipyfile empty still reverts the choice to No.
            If ddhfile = "" Or ipyfile = "" Then
                ' Clearing Checked here re-raises this handler with Checked False, so the Else
                ' branch runs first, setting TMPiwatsup to 1 and re-enabling the water-rights pair
                ' before the warning appears.
                optionGWYes.Checked = False
                optionGWNo.Checked = True
                MyMsgBoxPrompt = "Must add a Historical Direct Diversion (*.ddh) and Irrigation Parameter Yearly Data (*.ipy) files to the Input File List before selecting this option."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            optionGWNo.Checked = False
            ' Mode 4 is stored and water supply is forced to Yes, while the water-rights pair is
            ' pinned to No and disabled, so optionWatRtYes cannot be picked alongside groundwater.
            TMPiwatsup = 4
            optionWatSupYes.Checked = True
            optionWatRtNo.Checked = True
            optionWatRtNo.Enabled = False
            optionWatRtYes.Enabled = False
            ' The daily processing switch is enabled only by the water-rights handler, so
            ' groundwater mode turns it off.
            cmdDailyProcessingSwitch.Enabled = False
            ' Option1 to Option3 are enabled in both the groundwater and the water-rights modes,
            ' and neither Else branch disables them again.
            Option1.Enabled = True
            Option2.Enabled = True
            Option3.Enabled = True

        Else
            ' Turning groundwater off restores mode 1 and reopens the water-rights choice, but
            ' leaves optionWatSupYes as it was.
            TMPiwatsup = 1
            optionWatRtYes.Enabled = True
            optionWatRtNo.Enabled = True
        End If

    End Sub

    Private Sub optionWatRtYes_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionWatRtYes.CheckedChanged

        ' eventSender is typed Object, so .Checked is resolved at run time, which compiles only
        ' because Option Strict is Off.
        If eventSender.Checked Then
            If ddrfile = "" Then
                ' As in the groundwater handler, unchecking here re-enters this method through the
                ' Else branch, which sets mode 1, re-enables the groundwater pair and disables the
                ' daily switch before the message shows.
                optionWatRtYes.Checked = False
                optionWatRtNo.Checked = True
                MyMsgBoxPrompt = "Must add a Direct Diversion Rights (*.ddr) file to the Input File List before selecting this option."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            optionWatRtNo.Checked = False
            ' Mode 2 mirrors the groundwater path with the roles swapped: groundwater is pinned to
            ' No and locked, and the daily processing switch is enabled here and nowhere else in
            ' this code.
            TMPiwatsup = 2
            optionWatSupYes.Checked = True
            optionGWNo.Checked = True
            optionGWNo.Enabled = False
            optionGWYes.Enabled = False
            cmdDailyProcessingSwitch.Enabled = True
            Option1.Enabled = True
            Option2.Enabled = True
            Option3.Enabled = True
        Else
            ' Checked is already False in this branch, so the assignment raises no further event.
            optionWatRtYes.Checked = False
            TMPiwatsup = 1
            optionGWNo.Enabled = True
            optionGWYes.Enabled = True
            cmdDailyProcessingSwitch.Enabled = False
        End If

    End Sub
    Public Sub TabStrip1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabStrip1.ClickEvent

        ' SelectedItem.Index counts from 1 while fraTab is a zero-based array; for example,
        ' clicking the third tab (Index 3) brings fraTab(2) in front of the other frames.
        fraTab(TabStrip1.SelectedItem.Index - 1).BringToFront()
    End Sub

    Private Sub SubIrrCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubIrrCheckBox.CheckedChanged
        ' Checking or unchecking enables or disables all five combos together without consulting
        ' SubIrrCheckBox.Enabled; the EnabledChanged handler below covers that case.
        If SubIrrCheckBox.Checked Then
            Combo1.Enabled = True
            Combo2.Enabled = True
            Combo3.Enabled = True
            Combo4.Enabled = True
            Combo5.Enabled = True

        Else
            Combo1.Enabled = False
            Combo2.Enabled = False
            Combo3.Enabled = False
            Combo4.Enabled = False
            Combo5.Enabled = False

        End If
    End Sub

    Private Sub SubIrrCheckBox_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubIrrCheckBox.EnabledChanged
        ' When the box is re-enabled, the combos follow its current Checked state; when it is
        ' disabled they are all turned off even if it stays checked.
        If SubIrrCheckBox.Enabled Then
            If SubIrrCheckBox.Checked Then

                Combo1.Enabled = True
                Combo2.Enabled = True
                Combo3.Enabled = True
                Combo4.Enabled = True
                Combo5.Enabled = True

            Else
                Combo1.Enabled = False
                Combo2.Enabled = False
                Combo3.Enabled = False
                Combo4.Enabled = False
                Combo5.Enabled = False

            End If

        Else
            Combo1.Enabled = False
            Combo2.Enabled = False
            Combo3.Enabled = False
            Combo4.Enabled = False
            Combo5.Enabled = False

        End If


    End Sub

    Private Sub FourWBCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourWBCheck.CheckedChanged
        ' FourWBCombo follows the check box directly, as the five combos do for SubIrrCheckBox.
        If FourWBCheck.Checked Then
            FourWBCombo.Enabled = True
        Else
            FourWBCombo.Enabled = False
        End If
    End Sub

    Private Sub FourWBCheck_enabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourWBCheck.EnabledChanged
        ' Same pattern as SubIrrCheckBox: a disabled but checked box still leaves FourWBCombo off
        ' until the box is enabled again.
        If FourWBCheck.Enabled Then
            If FourWBCheck.Checked Then
                FourWBCombo.Enabled = True
            Else
                FourWBCombo.Enabled = False
            End If
        Else
            FourWBCombo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts any integer from intRecBegYr to intRecEndYr inclusive. Example with a record of 1950
    ''' to 2005: 1949 resets the box to 1950 and sets Cancel, so focus stays on the box; 1980 passes
    ''' and leaves Cancel as it arrived.
    ''' </summary>
    Private Sub txtInpBegYr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInpBegYr.Validating
        ' Cancel starts from the incoming value, so a passing entry never clears a cancel that was
        ' already requested.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim TestVal As Integer
        If Integer.TryParse(txtInpBegYr.Text, TestVal) Then
            Select Case TestVal
                Case Is < intRecBegYr
                    Cancel = True
                    MsgBox("Analysis period start year must be within the available record years. Value reset.")

                    txtInpBegYr.Text = intRecBegYr.ToString()
                Case Is > intRecEndYr
                    Cancel = True
                    MsgBox("Analysis period start year must be within the available record years. Value reset.")

                    ' Both out-of-range branches reset to the record start year, so in the example
                    ' above 2006 also becomes 1950.
                    txtInpBegYr.Text = intRecBegYr.ToString()
            End Select
        Else
            ' Blank or non-numeric text, and a decimal such as 1980.5, fail Integer.TryParse and
            ' land here.
            Cancel = True
            MsgBox("Invalid analysis period start year. Value reset.")

            txtInpBegYr.Text = intRecBegYr.ToString()
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Mirrors the start-year check against the same record range, but every rejected entry is
    ''' reset to intRecEndYr instead.
    ''' </summary>
    Private Sub txtInpEndYr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInpEndYr.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim TestVal As Integer
        If Integer.TryParse(txtInpEndYr.Text, TestVal) Then
            Select Case TestVal
                Case Is < intRecBegYr
                    Cancel = True
                    MsgBox("Analysis period end year must be within the available record years. Value reset.")

                    txtInpEndYr.Text = intRecEndYr.ToString()
                Case Is > intRecEndYr
                    Cancel = True
                    MsgBox("Analysis period end year must be within the available record years. Value reset.")

                    txtInpEndYr.Text = intRecEndYr.ToString()
            End Select
        Else
            Cancel = True
            MsgBox("Invalid analysis period end year. Value reset.")

            txtInpEndYr.Text = intRecEndYr.ToString()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub EffPrecParam1TextBox_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EffPrecParam1TextBox.Validating
        ' A disabled box is never left by the user; Mono validates every box when the form closes.
        If Not EffPrecParam1TextBox.Enabled Then Exit Sub
        ' The valid range depends on the checked effective-precipitation option: option 3 needs at
        ' least 0, option 4 needs 0 to 1, option 5 needs more than 0 and at most 100, and any
        ' other option needs at least 0. Unlike the year boxes, e.Cancel is never set; the text is
        ' replaced and Focus() is called instead.
        Dim TestVal1 As Single
        Dim TestVal2 As Single
        Dim TestVal3 As Single
        Dim TestVal As Single
        If EffPrecOption3.Checked Then
            'check the value
            If Single.TryParse(EffPrecParam1TextBox.Text, TestVal1) Then
                Select Case TestVal1
                    Case Is < 0
                        MsgBox("Max daily precipitation must be a number >= 0. Value reset to 1 inch.")
                        TestVal1 = 1
                        ' Writing Text inside Validating does not run validation again; the
                        ' replacement value is checked the next time the box loses focus.
                        EffPrecParam1TextBox.Text = TestVal1.ToString()
                        EffPrecParam1TextBox.Focus()
                    Case Else
                        'ok
                End Select
            Else
                MsgBox("Max daily precipitation must be a number >= 0. Value reset to 1 inch.")
                TestVal1 = 1
                EffPrecParam1TextBox.Text = TestVal1.ToString()
                EffPrecParam1TextBox.Focus()
            End If
        ElseIf EffPrecOption4.Checked Then
            ' Example: 1.5 falls into Case Is > 1 and becomes 1, while 0 and 1 themselves pass
            ' because both bounds use strict comparisons.
            If Single.TryParse(EffPrecParam1TextBox.Text, TestVal2) Then
                Select Case TestVal2
                    Case Is < 0
                        MsgBox("Daily precipitation fraction must be a number between 0 and 1. Value reset to 1.")
                        TestVal2 = 1
                        EffPrecParam1TextBox.Text = TestVal2.ToString()
                        EffPrecParam1TextBox.Focus()
                    Case Is > 1
                        MsgBox("Daily precipitation fraction must be a number between 0 and 1. Value reset to 1.")
                        TestVal2 = 1
                        EffPrecParam1TextBox.Text = TestVal2.ToString()
                        EffPrecParam1TextBox.Focus()
                    Case Else
                        'ok
                End Select
            Else
                MsgBox("Daily precipitation fraction must be a number between 0 and 1. Value reset to 1.")
                TestVal2 = 1
                EffPrecParam1TextBox.Text = TestVal2.ToString()
                EffPrecParam1TextBox.Focus()
            End If
        ElseIf EffPrecOption5.Checked Then
            If Single.TryParse(EffPrecParam1TextBox.Text, TestVal3) Then
                Select Case TestVal3
                    ' Zero is rejected here by the <= test while 100 passes the later > 100 test,
                    ' giving 0 < value <= 100; for example, 100.5 resets to 63.
                    Case Is <= 0
                        MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 63.")
                        TestVal3 = 63
                        EffPrecParam1TextBox.Text = TestVal3.ToString()
                        EffPrecParam1TextBox.Focus()
                    Case Is > 100
                        MsgBox("SCS NEH curve parameter must be a number > 0 and <= 100. Value reset to 63.")
                        TestVal3 = 63
                        EffPrecParam1TextBox.Text = TestVal3.ToString()
                        EffPrecParam1TextBox.Focus()
                    Case Else
                        'ok
                End Select
            Else
                MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 63.")
                TestVal3 = 63
                EffPrecParam1TextBox.Text = TestVal3.ToString()
                EffPrecParam1TextBox.Focus()
            End If
        Else
            ' For the remaining options, only negatives and unparsable text are reset, and they
            ' are reset to 0.
            If Single.TryParse(EffPrecParam1TextBox.Text, TestVal) Then
                Select Case TestVal
                    Case Is < 0
                        MsgBox("Value must be a number >= 0. Value reset to 0.")
                        TestVal = 0
                        EffPrecParam1TextBox.Text = TestVal.ToString()
                        EffPrecParam1TextBox.Focus()
                    Case Else
                        'ok
                End Select
            Else
                MsgBox("Value must be a number >= 0. Value reset to 0.")
                TestVal = 0
                EffPrecParam1TextBox.Text = TestVal.ToString()
                EffPrecParam1TextBox.Focus()
            End If
        End If

    End Sub
    Private Sub EffPrecparam2TextBox_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EffPrecParam2TextBox.Validating
        ' A disabled box is never left by the user; Mono validates every box when the form closes.
        If Not EffPrecParam2TextBox.Enabled Then Exit Sub
        Dim TestVal3 As Single
        Dim TestVal As Single
        ' Only option 5 gives this box an upper bound, with 80 as its reset value; under any other
        ' option, any non-negative number passes.
        If EffPrecOption5.Checked Then
            If Single.TryParse(EffPrecParam2TextBox.Text, TestVal3) Then
                Select Case TestVal3
                    Case Is <= 0
                        MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 80.")
                        TestVal3 = 80
                        EffPrecParam2TextBox.Text = TestVal3.ToString()
                        EffPrecParam2TextBox.Focus()
                    Case Is > 100
                        MsgBox("SCS NEH curve parameter must be a number > 0 and <= 100. Value reset to 80.")
                        TestVal3 = 80
                        EffPrecParam2TextBox.Text = TestVal3.ToString()
                        EffPrecParam2TextBox.Focus()
                    Case Else
                        'ok
                End Select
            Else
                MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 80.")
                TestVal3 = 80
                EffPrecParam2TextBox.Text = TestVal3.ToString()
                EffPrecParam2TextBox.Focus()
            End If
        Else
            ' Outside option 5, a negative or unparsable entry is replaced by 0 and focus returns
            ' to the box.
            If Single.TryParse(EffPrecParam2TextBox.Text, TestVal) Then
                Select Case TestVal
                    Case Is < 0
                        MsgBox("Curve parameter must be a number >= 0. Value reset to 0.")
                        TestVal = 0
                        EffPrecParam2TextBox.Text = TestVal.ToString()
                        EffPrecParam2TextBox.Focus()
                    Case Else
                        'ok
                End Select
            Else
                MsgBox("Curve parameter must be a number >= 0. Value reset to 0.")
                TestVal = 0
                EffPrecParam2TextBox.Text = TestVal.ToString()
                EffPrecParam2TextBox.Focus()
            End If
        End If


    End Sub
    Private Sub EffPrecparam3TextBox_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles EffPrecParam3TextBox.Validating
        ' A disabled box is never left by the user; Mono validates every box when the form closes.
        If Not EffPrecParam3TextBox.Enabled Then Exit Sub
        Dim TestVal3 As Single
        Dim TestVal As Single
        ' Same scheme as the second parameter box, but option 5 resets to 91 here.
        If EffPrecOption5.Checked Then
            If Single.TryParse(EffPrecParam3TextBox.Text, TestVal3) Then
                Select Case TestVal3
                    Case Is <= 0
                        MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 91.")
                        TestVal3 = 91
                        EffPrecParam3TextBox.Text = TestVal3.ToString()
                        EffPrecParam3TextBox.Focus()
                    Case Is > 100
                        MsgBox("SCS NEH curve parameter must be a number > 0 and <= 100. Value reset to 91.")
                        TestVal3 = 91
                        EffPrecParam3TextBox.Text = TestVal3.ToString()
                        EffPrecParam3TextBox.Focus()
                    Case Else
                        'ok
                End Select
            Else
                MsgBox("SCS NEH curve parameter must be a number > 0. Value reset to 91.")
                TestVal3 = 91
                EffPrecParam3TextBox.Text = TestVal3.ToString()
                EffPrecParam3TextBox.Focus()
            End If
        Else
            ' Outside option 5, only a negative or unparsable entry is reset, to 0.
            If Single.TryParse(EffPrecParam3TextBox.Text, TestVal) Then
                Select Case TestVal
                    Case Is < 0
                        MsgBox("Value must be a number >= 0. Value reset to 0.")
                        TestVal = 0
                        EffPrecParam3TextBox.Text = TestVal.ToString()
                        EffPrecParam3TextBox.Focus()
                    Case Else
                        'ok

                End Select
            Else
                MsgBox("Value must be a number >= 0. Value reset to 0.")
                TestVal = 0
                EffPrecParam3TextBox.Text = TestVal.ToString()
                EffPrecParam3TextBox.Focus()
            End If
        End If

    End Sub

    Private Sub Drain0RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drain0RadioButton.CheckedChanged
        If sender.Checked Then

        End If
    End Sub

    Private Sub Drain1RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drain1RadioButton.CheckedChanged
        If sender.Checked Then
            ' Choosing this drain setting without a *.dra path moves the selection back to
            ' Drain0RadioButton, and the warning names the setting that was refused.
            If drafile = "" Then
                Drain0RadioButton.Checked = True
                MyMsgBoxPrompt = "Must add a Drain/Tailwater (*.dra) file to the Input File List (*.rcu) before setting IDRAIN=1."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If

        End If
    End Sub

    Private Sub Drain2RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Drain2RadioButton.CheckedChanged
        If sender.Checked Then
            ' Same guard as for the first drain setting; with no *.dra path the choice falls back
            ' to Drain0RadioButton.
            If drafile = "" Then
                Drain0RadioButton.Checked = True
                MyMsgBoxPrompt = "Must add a Drain/Tailwater (*.dra) file to the Input File List (*.rcu) before setting IDRAIN=2."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If
    End Sub

End Class
