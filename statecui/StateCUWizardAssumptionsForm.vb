''' <summary>
''' Shows a read-only list of the modelling assumptions for the wizard's chosen scenario. On load it
''' reads the scenario type from the shared wizard dataset and fills the rich text box with one of
''' two fixed texts; OK closes the form with DialogResult.OK.
''' </summary>
Public Class StateCUWizardAssumptionsForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub StateCUWizardAssumptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rowsArray() As DataRow

        ' Select returns every row named scenario_type, but only the first is read, so the table
        ' must hold at least one such row or the index raises an exception.
        rowsArray = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        ' Zero stands for the blank scenario; any other value gets the base text, which adds canal
        ' and irrigation efficiencies, flood irrigation and no soil moisture accounting.
        If rowsArray(0).Item("value_int16") = 0 Then
            ' blank scenario selected

            Me.RichTextBox1.Text = "Modified Blaney-Criddle method" & ControlChars.NewLine & _
            "Effective precipitation method = SCS method." & ControlChars.NewLine & _
            "Crop types fixed for all years"
        Else
            ' base scenario selected

            Me.RichTextBox1.Text = "Modified Blaney-Criddle method" & ControlChars.NewLine & _
            "Effective precipitation method = SCS method." & ControlChars.NewLine & _
            "Canal efficiency = 80%" & ControlChars.NewLine & _
            "Max flood irrigation efficiency = 45%" & ControlChars.NewLine & _
            "Max sprinkler irrigation efficiency = 75%" & ControlChars.NewLine & _
            "All acreage flood irrigated" & ControlChars.NewLine & _
            "Crop types fixed for all years" & ControlChars.NewLine & _
            "No soil moisture acct. (AWC = 0.0)"

        End If
    End Sub
End Class
