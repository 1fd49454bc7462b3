Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmStrucControl
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' These controls are declared WithEvents, so a handler in any part of the class can bind to
	''' them with a Handles clause; none of the handlers in this part binds to them.
	''' </summary>
	Public WithEvents FillOptionsGroupBox As System.Windows.Forms.GroupBox
	Public WithEvents FillAggrStrRadioButton As System.Windows.Forms.RadioButton
	Public WithEvents FillNoneRadioButton As System.Windows.Forms.RadioButton
	Public WithEvents FillAllRadioButton As System.Windows.Forms.RadioButton
	Public WithEvents Combo5 As System.Windows.Forms.ComboBox
	Public WithEvents Combo4 As System.Windows.Forms.ComboBox
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents Drain0RadioButton As System.Windows.Forms.RadioButton
	Public WithEvents Drain1RadioButton As System.Windows.Forms.RadioButton
	Public WithEvents lblDrain As System.Windows.Forms.Label
	Public WithEvents Drain2RadioButton As System.Windows.Forms.RadioButton
	Public WithEvents FillClimDiv0RadioButton As System.Windows.Forms.RadioButton
	Public WithEvents FillClimOnlyRadioButton As System.Windows.Forms.RadioButton
	Public WithEvents FillDiv0RadioButton As System.Windows.Forms.RadioButton

	''' <summary>
	''' Unchecked sets TMPismsw to 0. Checked sets it to 2 when ipresim is 1 and to 1 for any other
	''' value; for example, checked with ipresim 1 gives 2. The edit button is enabled only while
	''' the box is checked, so the options dialog can be reached only then.
	''' </summary>
	Private Sub chkSM_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSM.CheckStateChanged
		If chkSM.CheckState = System.Windows.Forms.CheckState.Unchecked Then
			TMPismsw = 0
			cmdEditSM.Enabled = False
		Else
			If ipresim = 1 Then
				TMPismsw = 2
			Else
				TMPismsw = 1
			End If
			cmdEditSM.Enabled = True
		End If
	End Sub
	
	''' <summary>
	''' ShowDialog opens the form modally, so this handler returns only after that form closes.
	''' </summary>
	Private Sub cmdDailyProcessingSwitch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDailyProcessingSwitch.Click
		frmDailyProcessing.ShowDialog()
	End Sub
	''' <summary>
	''' Modal, like the daily processing dialog; reachable only when chkSM has enabled this button.
	''' </summary>
	Private Sub cmdEditSM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditSM.Click
		frmSMoptions.ShowDialog()
	End Sub
	Private Sub CUCalcOption1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CUCalcOption1.CheckedChanged
		If eventSender.Checked Then
		End If
	End Sub
	Private Sub CUCalcOption5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CUCalcOption5.CheckedChanged
		If eventSender.Checked Then
		End If
	End Sub
	''' <summary>
	''' Option 0 is the fallback state: the label and all three parameter boxes are emptied and
	''' disabled. The other handlers revert to it by checking EffPrecOption0, which raises this
	''' handler and resets the fields.
	''' </summary>
	Private Sub EffPrecOption0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption0.CheckedChanged
		If eventSender.Checked Then
			EffPrecParamLabel.text = ""
			EffPrecParamLabel.Enabled = False
			EffPrecParam1TextBox.text = ""
			' Disabled fields take the system's inactive-border colour, so they follow the theme;
			' the window colour is used where a field is enabled.
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam1TextBox.Enabled = False
			EffPrecParam2TextBox.text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Method 1 takes no parameters. When ioption is 1 it needs pptfile, and when it is 5 it needs
	''' pdyfile; any other ioption value passes without a check. On failure the user is told and
	''' option 0 is checked instead.
	''' </summary>
	Private Sub EffPrecOption1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption1.CheckedChanged
		If eventSender.Checked Then
			' While Initializing is true the file checks and messages are skipped, so the option
			' is accepted as set.
			If Not Initializing Then
				Select Case ioption
					Case 1
						If pptfile = "" Then 
							Call MsgBox("Unable to select effective precipitation method 1 until a monthly precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
					Case 5
						If pdyfile = "" Then 
							Call MsgBox("Unable to select effective precipitation method 1 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
				End Select
			End If
			' These clears run whether or not a revert happened; both outcomes leave the same
			' empty, disabled layout as option 0.
			EffPrecParamLabel.text = ""
			EffPrecParamLabel.Enabled = False
			EffPrecParam1TextBox.text = ""
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam1TextBox.Enabled = False
			EffPrecParam2TextBox.text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Method 2 follows the same rules as method 1: with ioption 1 it needs a monthly file
	''' (pptfile), and with ioption 5 a daily file (pdyfile). On failure it reverts to option 0, and
	''' the parameter fields always end cleared and disabled.
	''' </summary>
	Private Sub EffPrecOption2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption2.CheckedChanged
		If eventSender.Checked Then
			If Not Initializing Then
				Select Case ioption
					Case 1
						If pptfile = "" Then 
							Call MsgBox("Unable to select effective precipitation method 2 until a monthly precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
					Case 5
						If pdyfile = "" Then 
							Call MsgBox("Unable to select effective precipitation method 2 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
				End Select
			End If
			EffPrecParamLabel.text = ""
			EffPrecParamLabel.Enabled = False
			EffPrecParam1TextBox.text = ""
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam1TextBox.Enabled = False
			EffPrecParam2TextBox.text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Method 3 is always refused when ioption is 1. When ioption is 5 it needs pdyfile, and other
	''' ioption values are not checked. It uses one parameter, shown in the first box.
	''' </summary>
	Private Sub EffPrecOption3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption3.CheckedChanged
		If eventSender.Checked Then
			If Not Initializing Then
				Select Case ioption
					Case 1
						Call MsgBox("Effective precipitation method 3 is not valid for monthly Blaney-Criddle ET Method.")
						EffPrecOption0.Checked = True
					Case 5
						If pdyfile = "" Then 
							Call MsgBox("Unable to select effective precipitation method 3 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
				End Select
				' When the revert above has left this button unchecked, stop here so the option 0
				' layout is not overwritten by the one-parameter layout below.
				If Not EffPrecOption3.Checked Then Exit Sub
			End If
			EffPrecParamLabel.text = "Daily precip. max (in):"
			EffPrecParamLabel.Enabled = True
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
			' The stored cn(1) is shown only when iprec already selects method 3. For example,
			' with iprec 4 and cn(1) holding a fraction, switching to method 3 shows an empty box
			' rather than that fraction.
			If iprec = 3 Then
				EffPrecParam1TextBox.text = CStr(cn(1))
			Else
				EffPrecParam1TextBox.text = ""
			End If
			EffPrecParam1TextBox.Enabled = True
			EffPrecParam2TextBox.text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Method 4 has the same validation as method 3: it is refused for ioption 1 and needs pdyfile
	''' for ioption 5. It also uses one parameter, in the first box.
	''' </summary>
	Private Sub EffPrecOption4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption4.CheckedChanged
		If eventSender.Checked Then
			If Not Initializing Then
				Select Case ioption
					Case 1
						Call MsgBox("Effective precipitation method 4 is not valid for monthly Blaney-Criddle ET Method.")
						EffPrecOption0.Checked = True
					Case 5
						If pdyfile = "" Then 
							Call MsgBox("Unable to select effective precipitation method 4 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
				End Select
				' This stops after a revert, as in method 3, so option 0's cleared state stands.
				If Not EffPrecOption4.Checked Then Exit Sub
			End If
			EffPrecParamLabel.text = "Precip. fraction (0.0-1.0):"
			EffPrecParamLabel.Enabled = True
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
			' The fraction is prefilled from cn(1) only when the current iprec is 4; otherwise the
			' box starts empty.
			If iprec = 4 Then
				EffPrecParam1TextBox.text = CStr(cn(1))
			Else
				EffPrecParam1TextBox.text = ""
			End If
			EffPrecParam1TextBox.Enabled = True
			EffPrecParam2TextBox.text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Method 5 has the same validation as methods 3 and 4, but it is the only method that uses all
	''' three parameter boxes, filled from cn(1) to cn(3).
	''' </summary>
	Private Sub EffPrecOption5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption5.CheckedChanged
		If eventSender.Checked Then
			If Not Initializing Then
				Select Case ioption
					Case 1
						Call MsgBox("Effective precipitation method 5 is not valid for monthly Blaney-Criddle ET Method.")
						EffPrecOption0.Checked = True
					Case 5
						If pdyfile = "" Then 
							Call MsgBox("Unable to select effective precipitation method 5 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
				End Select
				' This stops after a revert so the three-box layout is not applied over option 0.
				If Not EffPrecOption5.Checked Then Exit Sub
			End If
			EffPrecParamLabel.text = "Curve numbers (I, II, III):"
			EffPrecParamLabel.Enabled = True
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
			' The three stored values are shown only when iprec is already 5; otherwise all three
			' boxes start empty.
			If iprec = 5 Then
				EffPrecParam1TextBox.text = CStr(cn(1))
				EffPrecParam2TextBox.text = CStr(cn(2))
				EffPrecParam3TextBox.text = CStr(cn(3))
			Else
				EffPrecParam1TextBox.text = ""
				EffPrecParam2TextBox.text = ""
				EffPrecParam3TextBox.text = ""
			End If
			EffPrecParam1TextBox.Enabled = True
			' The second and third boxes get the window colour and are enabled here. The earlier
			' methods leave them in the inactive colour and disabled.
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.Window
			EffPrecParam2TextBox.Enabled = True
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.Window
			EffPrecParam3TextBox.Enabled = True
		End If
	End Sub
End Class
