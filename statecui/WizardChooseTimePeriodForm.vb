' The final StateCU wizard step, which picks the scenario period and fill option and records them.
' On load it reads the already stored "scenario_type" row and scans every climate station in
' StateCUTargetDataSet to suggest a begin and end year covered by all temperature and
' precipitation records. On Continue it checks the range and appends begin_year, end_year,
' data_fill and three scenario description rows to the shared "wizard_options_selected" table. The
' FormClosed handler then ends the wizard through PublicFunctions, normally only when DialogResult
' is OK.
Option Explicit On
Imports System.Windows.Forms
Public Class WizardChooseTimePeriodForm

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The Continue button's own DialogResult has set OK; only an accepted Continue below sets it
        ' again, so closing the window after a refusal still ends the wizard.
        Me.DialogResult = Windows.Forms.DialogResult.None

        'the user defined start year and end years set here are used to filter the query to select time series within this period
        If NumericUpDown1.Value > NumericUpDown2.Value Then
            MsgBox("End year must be greater than or equal to begin year.")
        ElseIf NumericUpDown2.Value - NumericUpDown1.Value > 99 Then
            MsgBox("Time period limited to 100 years.  Select a shorter period.")
        Else
            Dim NewRow As DataRow
            'we need to keep these in the dataset because they are used to create the time period during the time series pre-processing
            NewRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").NewRow
            NewRow("name") = "begin_year"
            NewRow("value_type") = "int16"
            NewRow("value_int16") = NumericUpDown1.Value
            NewRow("note") = "Begin year"
            PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Rows.Add(NewRow)
            NewRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").NewRow
            NewRow("name") = "end_year"
            NewRow("value_type") = "int16"
            NewRow("value_int16") = NumericUpDown2.Value
            NewRow("note") = "End year"
            PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Rows.Add(NewRow)
            'set the missing fill option variable in the dataitem table
            NewRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").NewRow
            NewRow("name") = "data_fill"
            NewRow("value_type") = "int16"
            ' The fill codes run 0 to 5; with no button checked the code falls back to 0, the same
            ' as None, which Load always preselects.
            If FillNoneRadioButton.Checked Then
                NewRow("value_int16") = 0
            ElseIf FillAggrStrRadioButton.Checked Then
                NewRow("value_int16") = 1
            ElseIf FillAllRadioButton.Checked Then
                NewRow("value_int16") = 2
            ElseIf FillClimDiv0RadioButton.Checked Then
                NewRow("value_int16") = 3
            ElseIf FillClimOnlyRadioButton.Checked Then
                NewRow("value_int16") = 4
            ElseIf FillDiv0RadioButton.Checked Then
                NewRow("value_int16") = 5
            Else
                NewRow("value_int16") = 0
            End If
            NewRow("note") = "Diversion data 'fill' option"
            PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Rows.Add(NewRow)
            'new variables 12/21/2010
            NewRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").NewRow
            NewRow("name") = "scenario_description_1"
            NewRow("value_type") = "string"
            ' A period is always appended, so an empty box is stored as ".".
            NewRow("value_string") = TextBox1.Text + "."
            NewRow("note") = "the scenario description for the ccu file"
            PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Rows.Add(NewRow)
            NewRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").NewRow
            NewRow("name") = "scenario_description_2"
            NewRow("value_type") = "string"
            NewRow("value_string") = TextBox2.Text + "."
            NewRow("note") = "the scenario description for the ccu file"
            PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Rows.Add(NewRow)
            NewRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").NewRow
            NewRow("name") = "scenario_description_3"
            NewRow("value_type") = "string"
            NewRow("value_string") = TextBox3.Text + "."
            NewRow("note") = "the scenario description for the ccu file"
            PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Rows.Add(NewRow)


            ' Setting OK before Close makes the FormClosed handler take the normal exit path.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel leads FormClosed to WizardExitEarly.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub WizardChooseTimePeriodForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Any result but OK ends the wizard early, including None after a refused Continue and
        ' closing from the title bar.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            PublicFunctions.WizardExitNormal()
        Else
            PublicFunctions.WizardExitEarly()
        End If
    End Sub

    Private Sub WizardChooseTimePeriodForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor

        ToolTip1.SetToolTip(NumericUpDown1, "Set this to the beginning year of the StateCU scenario time period (see note below).")
        ToolTip1.SetToolTip(NumericUpDown2, "Set this to the ending year of the StateCU scenario time period (see note below).")
        ToolTip1.SetToolTip(TextBox1, "Enter text describing this new scenario.")
        ToolTip1.SetToolTip(TextBox2, "Enter text describing this new scenario.")
        ToolTip1.SetToolTip(TextBox3, "Enter text describing this new scenario.")
        ToolTip1.SetToolTip(OK_Button, "Save these values and finish creating the StateCU scenario input files.")
        ToolTip1.SetToolTip(Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")

        Dim row As DataRow
        ' The scenario_type row must already exist; an empty result makes index 0 throw
        ' IndexOutOfRangeException.
        Dim ScenarioTypeRow() As DataRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        ' A value of 0 disables the fill choices, so a historic scenario always stores data_fill
        ' 0.
        If ScenarioTypeRow(0)("value_int16") = 0 Then
            'Historic scenario
            FillOptionsGroupBox.Enabled = False
            FillNoneRadioButton.Checked = True
        Else
            'current conditions scenario
            FillOptionsGroupBox.Enabled = True
            FillNoneRadioButton.Checked = True
        End If

        ' The sentinels are chosen so that the first real year replaces them: minimums start high
        ' at 9999 and maximums start at 0.
        Dim MinTemp As Integer = 9999
        Dim MaxTemp As Integer = 0
        Dim MinPrecip As Integer = 9999
        Dim MaxPrecip As Integer = 0
        Dim MinCommon As Integer = 9999
        Dim MaxCommon As Integer = 0


        ' The loop finds the latest start year and the earliest end year, skipping -999 entries,
        ' so the window is the overlap of all stations. For example, temperature at 1950-2005 and
        ' 1960-2010 gives MaxTemp 1960 and MinTemp 2005.
        For Each row In PublicFunctions.StateCUTargetDataSet.Tables("climate_stations").Rows
            If row("tempendyear") <> -999.0 And row("tempendyear") < MinTemp Then MinTemp = row("tempendyear")
            If row("tempstartyear") <> -999.0 And row("tempstartyear") > MaxTemp Then MaxTemp = row("tempstartyear")
            If row("precipendyear") <> -999.0 And row("precipendyear") < MinPrecip Then MinPrecip = row("precipendyear")
            If row("precipstartyear") <> -999.0 And row("precipstartyear") > MaxPrecip Then MaxPrecip = row("precipstartyear")

        Next

        ' An earliest end before the latest start means no common period; for example, 1950-1955
        ' and 1960-2010 give 1955 < 1960, so both become -999.
        If MinTemp < MaxTemp Then
            MinTemp = -999
            MaxTemp = -999
        End If
        If MinPrecip < MaxPrecip Then
            MinPrecip = -999
            MaxPrecip = -999
        End If
        ' MinCommon takes the earlier of the two end years and MaxCommon the later of the two
        ' start years, which gives the period both data types share.
        If MinTemp < MinCommon Then MinCommon = MinTemp
        If MinPrecip < MinCommon Then MinCommon = MinPrecip

        If MaxTemp > MaxCommon Then MaxCommon = MaxTemp
        If MaxPrecip > MaxCommon Then MaxCommon = MaxPrecip
        ' A maximum still at 0 means no station had a start year. Either that or no overlap (-999)
        ' sets the suggested start to 1950.
        If MaxTemp = 0 Then MaxTemp = -999
        If MaxTemp = -999 Then MaxCommon = 1950
        Label6.Text = MaxTemp.ToString
        If MaxPrecip = 0 Then MaxPrecip = -999
        If MaxPrecip = -999 Then MaxCommon = 1950
        Label9.Text = MaxPrecip.ToString ' set actual largest year in precipitation data set

        ' The suggested start is clamped to the 1800-2200 range that the control then gets.
        If MaxCommon < 1800 Then
            MaxCommon = 1800
        End If
        If MaxCommon > 2200 Then
            MaxCommon = 2200
        End If
        NumericUpDown1.Value = MaxCommon 'Set start of time period to the smallest of overlapping temp and precip
        NumericUpDown1.Minimum = 1800
        NumericUpDown1.Maximum = 2200
        ' When no end year was found, the label shows -999 and the suggested end becomes the
        ' current year.
        If MinTemp = 9999 Then MinTemp = -999
        If MinTemp = -999 Then MinCommon = Year(Now)
        Label7.Text = MinTemp.ToString ' set actual smallest year in temperature data set
        If MinPrecip = 9999 Then MinPrecip = -999
        If MinPrecip = -999 Then MinCommon = Year(Now)
        Label11.Text = MinPrecip.ToString
        ' Raising the end to at least the start means the default values always pass Continue's
        ' order check. For example, an end of 1955 with a start of 1960 becomes 1960.
        If MinCommon < MaxCommon Then MinCommon = MaxCommon
        If MinCommon > 2200 Then
            MinCommon = 2200
        End If
        NumericUpDown2.Value = MinCommon
        NumericUpDown2.Minimum = 1800
        NumericUpDown2.Maximum = 2200

        Cursor = Cursors.Default
    End Sub
End Class
