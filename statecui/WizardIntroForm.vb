Option Strict On

''' <summary>
''' First page of the StateCU scenario wizard. initfm shows it and hides itself; Continue opens
''' Step 1 (WizardChooseAnalysisTypeForm), any other close shows the main window again.
''' </summary>
Public Class WizardIntroForm

  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    WizardChooseAnalysisTypeForm.Show()
    ' OK before Close keeps the FormClosed handler from showing the main window.
    DialogResult = Windows.Forms.DialogResult.OK
    Close()
  End Sub

  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
  End Sub

  ''' <summary>
  ''' Nothing has been created yet and datapath still names the program or scenario folder, so an
  ''' exit here only shows the main window again; WizardExitEarly, which deletes datapath, is for
  ''' the later pages.
  ''' </summary>
  Private Sub WizardIntroForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    If DialogResult = Windows.Forms.DialogResult.OK Then
      Return
    End If
    initfm.Show()
  End Sub

End Class
