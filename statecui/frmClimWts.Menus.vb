' Handles the climate weights form's menu commands and how the form closes. Save and Save As first
' gather the data with GetClimateWtsFormData, then set ExitFlagfrmClimWts to 1 or 2 and close;
' Exit sets 99. The closing handler reads that flag: 1 and 2 let the close proceed, while any
' other value asks the user whether to save. ok_to_validate is switched off before each menu close
' and back on if closing is cancelled.
Option Strict Off
Option Explicit On
Partial Friend Class frmClimWts
	Inherits System.Windows.Forms.Form

	Private Sub frmClimWts_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		Select Case ExitFlagfrmClimWts
			
			Case 99 'Cancel
				ExitFlagfrmClimWts = 0
				MyMsgBoxPrompt = "Do you want to save any changes made on this form?"
				' OkCancel (1) plus AbortRetryIgnore (2) gives 3, the value of YesNoCancel, so the
				' box offers Yes, No and Cancel; DefaultButton3 makes Cancel the default.
				MyMsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.DefaultButton3
				MyMsgBoxTitle = "Warning"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				If MyMsgBoxResponse = MsgBoxResult.Yes Then
					' If the form data cannot be gathered, the close is stopped so the user can
					' correct them.
					If GetClimateWtsFormData = True Then
						ExitFlagfrmClimWts = IIf(mnuSave.Enabled, 1, 2) ' a reserved file is saved under a new name
					Else
						Cancel = True
					End If
				ElseIf MyMsgBoxResponse = MsgBoxResult.No Then 
					Cancel = False
				Else
					' Cancel, or dismissing the box, keeps the form open.
					Cancel = True
				End If
			' Save and Save As already gathered the data, so the flag is kept and the close goes
			' ahead.
			Case 1
				ExitFlagfrmClimWts = 1
			Case 2
				ExitFlagfrmClimWts = 2
			Case Else
				ExitFlagfrmClimWts = 0
				MyMsgBoxPrompt = "Do you want to save any changes made on this form?"
				MyMsgBoxStyle = MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.DefaultButton3
				MyMsgBoxTitle = "Warning"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				If MyMsgBoxResponse = MsgBoxResult.Yes Then
					If GetClimateWtsFormData = True Then
						ExitFlagfrmClimWts = IIf(mnuSave.Enabled, 1, 2) ' a reserved file is saved under a new name
					Else
						Cancel = True
					End If
				ElseIf MyMsgBoxResponse = MsgBoxResult.No Then 
					Cancel = False
				Else
					Cancel = True
				End If
		End Select
		eventArgs.Cancel = Cancel
		' The menu handlers turn validation off before Close, so it is restored when the form
		' stays open.
		If Cancel Then ok_to_validate = True
	End Sub
	
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		ExitFlagfrmClimWts = 99
		' Mono's Close validates every box, the empty ones of unused rows too; the data are checked on saving.
		ok_to_validate = False
		Me.Close()
	End Sub
	
	Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
		' Hands the current file name to the information dialog through a shared variable.
		InpFile1 = strFile
		My.Forms.frmInputFileInfo.ShowDialog()
	End Sub
	
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		PrintForm1.Print()
	End Sub
	
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		If GetClimateWtsFormData = True Then
			ExitFlagfrmClimWts = 1
			ok_to_validate = False
			Me.Close()
		End If
	End Sub
	
	Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
		If GetClimateWtsFormData = True Then
			ExitFlagfrmClimWts = 2
			ok_to_validate = False
			Me.Close()
		End If
	End Sub
End Class
