''' <summary>
''' Lets the user pick crops and enter a percentage or an acreage for each one, as one step of a
''' multi-form wizard, and then opens the climate station step. Load builds distinct crop base and
''' extension tables from crop_characteristics and sets the labels and value column header from
''' scenario_type. It then fills the crop list either from a search criterion or, when data-source
''' crops are in use, from a web service's most recent year of irrigated acreage. The radio buttons
''' rebind the search grid, and UpdateCropListTable rebuilds wizard_crop_list from the chosen
''' criterion while the dgv_ready flag mutes cell validation. The Continue handler checks the
''' totals, sets TR21 method flags and writes the KBC file. FormClosed calls WizardExitEarly unless
''' DialogResult is OK, so Cancel or any other close ends the wizard.
''' </summary>
Public Class WizardChooseCropForm
    ''' <summary>
    ''' False only while UpdateCropListTable rebinds and reformats the crop grid, so CellValidating
    ''' skips any checks raised by that rebinding.
    ''' </summary>
    Private dgv_ready As Boolean = True
    ''' <summary>
    ''' Header text for the editable value column. Load sets it to "Percent" or "Acres" before its
    ''' first UpdateCropListTable call, because that call copies it into the column header.
    ''' </summary>
    Private MyColumnHeader As String = ""
    ''' <summary>
    ''' True for the climate station scenario (scenario_type 0). It decides whether CellValidating
    ''' applies the 0-100 percentage check or the acreage check.
    ''' </summary>
    Private bool_cli_scen As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim num_crops_selected As Int16 = 0
        ' Sum of crop_acres over the ticked rows. It holds percentages in a climate station
        ' scenario and acres otherwise.
        Dim total_crop_percent As Single = 0.0
        ' The Continue button's own DialogResult has set OK; only an accepted Continue below sets it
        ' again, so closing the window after a refusal still ends the wizard.
        Me.DialogResult = Windows.Forms.DialogResult.None
        ' Commits the grid's current row, whose pending ticks and acres the CDS writer's Select misses.
        Me.BindingContext(StateCUDataSet.Tables("wizard_crop_list")).EndCurrentEdit()
        ' Blank values on ticked rows are written back into the table as 0, so both the sum and
        ' the KBC writer see a number. Unticked rows are neither counted nor changed.
        For Each row As System.Data.DataRow In StateCUDataSet.Tables("wizard_crop_list").Rows
            If row("select_crop") Then
                num_crops_selected += 1
                If row("crop_acres") Is DBNull.Value Then
                    row("crop_acres") = 0.0
                End If
                total_crop_percent = total_crop_percent + row("crop_acres")
            End If
        Next
        ' With no crop ticked the form stays open, because DialogResult is still None.
        If num_crops_selected = 0 Then
            MsgBox("No crops selected.  Pick one or more crops.")
        Else
            Dim new_row() As DataRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
            ' Climate station scenarios need an exact total: ticked values of 60 and 40 give 100
            ' and pass, while 60 and 30 give 90 and stop here. Other scenarios accept any positive
            ' total, which is checked next.
            If new_row(0)("value_int16") = 0 AndAlso total_crop_percent <> 100.0 Then
                MsgBox("Crop percentages must add to 100%.  Adjust the percentages of the selected crops.")
                Exit Sub
            End If
            If total_crop_percent > 0 Then
                'Acres might not be equal to 100 to allow a scenario ____
            Else
                ' Reached when every ticked crop holds 0, e.g. two ticked rows at 0.0 give a total
                ' of 0.
                MsgBox("Sum of crop acreages must be > 0.  Enter a non-zero acreage for at least one of the selected crops.")
                Exit Sub
            End If

            ' Set to 2 when the elevation-adjustment box is ticked and 0 otherwise. It goes to
            ' every TR21 row in the target coefficient list, selected or not, before the KBC file
            ' is written from that table.
            Dim tr21_cu_method_flag As Integer = 0
            If TR21ElevAdjCheckBox.Checked = True Then
                tr21_cu_method_flag = 2
            End If

            'Loop through the crop list and replace full crop names with partial names in preparation for creating the KBC file
            For Each CropRow As DataRow In PublicFunctions.StateCUTargetDataSet.Tables("blaney_criddle_crop_coefficient_list").Rows
                Dim short_base As String = ""
                Dim short_extension As String = ""
                'Get the short crop name
                PublicFunctions.ParseCropName(CropRow("crop_name"), ".", short_base, short_extension)
                ' Only the extension that ParseCropName returns decides this; the base part is
                ' unused here.
                If short_extension = "TR21" Then
                    CropRow("cu_method_flag") = tr21_cu_method_flag
                End If
            Next
            'Fill the kbc file
            PublicFunctions.CreateKBCFileFromTargetDataset(Dimensions.kbcfile)

            ' DialogResult must be OK before Close so that FormClosed does not call
            ' WizardExitEarly. The station form is shown first so the wizard carries on there.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            WizardChooseStationForm.Show()
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel makes FormClosed run WizardExitEarly.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub WizardChooseCropForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Any result other than OK ends the wizard early: Cancel, a refused Continue that left
        ' None, or closing the window.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
        Else
            WizardExitEarly()
        End If
    End Sub

    Private Sub WizardChooseCropForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor stays on until the end of Load, covering the table builds and any web
        ' service calls.
        Me.Cursor = Cursors.WaitCursor

        With Me.SearchCriteriaDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With
        With Me.CropListDataGridView
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
        End With

        ToolTip1.SetToolTip(NoneRadioButton, "Do not limit the crop list. Show all available crop types.")
        ToolTip1.SetToolTip(CropTypeRadioButton, "Limit the crop list to the crop type selected below.")
        ToolTip1.SetToolTip(CoefTypeRadioButton, "Limit the crop list to the crop coefficient type selected below.")
        ToolTip1.SetToolTip(GenerateCropListButton, "Press this button to generate the crop list on the right using the search criteria specified on the left.")
        ToolTip1.SetToolTip(CropViewInfoButton, "View additional crop information.")
        ToolTip1.SetToolTip(TR21ElevAdjCheckBox, "Check this box to choose to add elevation adjustments to all the TR21 crop types.")
        ToolTip1.SetToolTip(OK_Button, "Save selected crops and acreages and proceed to the Wizard climate station selection form.")
        ToolTip1.SetToolTip(Cancel_Button, "Exit the StateCU Wizard. All changes will be lost.")

        ' Both lookup tables are rebuilt from crop_characteristics on each Load, so no names from
        ' an earlier load remain.
        PublicFunctions.StateCUDataSet.Tables("crop_names_base").Clear()
        PublicFunctions.StateCUDataSet.Tables("crop_names_extension").Clear()

        Dim crop_name_base As String = ""
        Dim crop_name_extension As String = ""
        Dim row_base As DataRow
        Dim rows_base() As DataRow
        Dim row_extension As DataRow
        Dim rows_extension() As DataRow

        ' Each distinct base and each distinct extension gets exactly one row. For example, three
        ' crops sharing one base across two extensions add one base row and two extension rows.
        ' The Select test against rows already added keeps duplicates out.
        For Each CropRow As DataRow In PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics").Rows
            'Get the short crop name
            crop_name_base = ""
            ' Both outputs are reset for each crop, so a value from the previous crop cannot carry
            ' over.
            crop_name_extension = ""
            PublicFunctions.ParseCropName(CropRow("crop_name").ToString, ".", crop_name_base, crop_name_extension)
            'If the crop_name_base and crop_name_extension are not already in their respective 'base' and 'extensions' tables, then add
            With PublicFunctions.StateCUDataSet.Tables("crop_names_base")
                'Select the rows in the table with the base name equal to the base name of the current crop
                rows_base = .Select("base = '" & crop_name_base & "'")
                'If there are no rows selected, add a new row
                If rows_base.Length = 0 Then
                    ' The note column repeats the base name.
                    row_base = .NewRow
                    row_base("base") = crop_name_base
                    row_base("note") = crop_name_base
                    .Rows.Add(row_base)
                End If
            End With
            With PublicFunctions.StateCUDataSet.Tables("crop_names_extension")
                'Select the rows in the table with the extension name equal to the extension name of the current crop
                rows_extension = .Select("extension = '" & crop_name_extension & "'")
                'If there are no rows selected, add a new row
                If rows_extension.Length = 0 Then
                    row_extension = .NewRow
                    row_extension("extension") = crop_name_extension
                    ' The long extension name fills both long_name, which the coefficient search
                    ' grid shows, and note.
                    row_extension("long_name") = PublicFunctions.GetLongCropNameExtension(crop_name_extension)
                    row_extension("note") = PublicFunctions.GetLongCropNameExtension(crop_name_extension)
                    .Rows.Add(row_extension)
                End If
            End With
        Next

        ' Different text for climate station and StateCU scenarios
        Dim new_row() As DataRow = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Select("name = 'scenario_type'")
        ' new_row(0) expects wizard_options_selected to hold a scenario_type row. A value of 0
        ' selects percentage mode on a 1-acre parcel; any other value selects acreage mode.
        If new_row(0)("value_int16") = 0 Then
            bool_cli_scen = True
            Dim row2 As DataGridViewRow
            Me.Label2.Visible = True
            Me.Label2.Text = "Select crops using the check box and enter a percentage (0-100) for each (climate station scenarios are based on a 1 acre parcel).  Be sure to refresh the list so that it contains all the crops you will need before entering data."
            Me.Label1.Text = "Step 2.  Select crop(s) and percentages"
            MyColumnHeader = "Percent"
            ' When this changes the check, CoefTypeRadioButton_CheckedChanged runs and binds the
            ' search grid to crop_names_extension. The loop below depends on that binding for its
            ' "extension" cells.
            Me.CoefTypeRadioButton.Checked = True
            ' The TR21 row is selected so that UpdateCropListTable filters by it. Extensions are
            ' distinct, so at most one row matches.
            For Each row2 In SearchCriteriaDataGridView.Rows
                If row2.Cells("extension").Value = "TR21" Then
                    row2.Selected = True
                End If
            Next
            ' MyColumnHeader is already "Percent" here, so the value column gets that header.
            Call UpdateCropListTable()
        Else
            bool_cli_scen = False
            Me.Label2.Visible = True
            Me.Label1.Text = "Step 3.  Select crop(s) and acreage"
            MyColumnHeader = "Acres"
            new_row = PublicFunctions.StateCUDataSet.Tables("wizard_options_selected").Select("name = 'use_data_source_crop_data'")
            ' With data-source crops the full list is shown and the search controls are disabled.
            ' This keeps every crop present for matching against the downloaded acreages by full
            ' crop name.
            If new_row(0)("value_boolean") Then
                Me.Label2.Visible = True
                Me.Label2.Text = "Note: The following are the most recent crops and acreages for this structure downloaded from HydroBase. The refresh button is disabled and all crops are listed.  You can change the selected crops and acreages if desired."
                Me.NoneRadioButton.Checked = True
                Call UpdateCropListTable()
                Me.GenerateCropListButton.Enabled = False
                Me.NarrowSearchGroupBox.Enabled = False

                Dim StateCU As us.co.state.zalmenex.www.StateCU = New us.co.state.zalmenex.www.StateCU()
                Dim login As us.co.state.zalmenex.www.Login = New us.co.state.zalmenex.www.Login()
                Dim auth As us.co.state.zalmenex.www.HbAuthenticationHeader = New us.co.state.zalmenex.www.HbAuthenticationHeader()

                'Use the login method to get the UserNum
                login = StateCU.StateCuLogin(hbws_username, hbws_password)
                ' The session comes from StateCuLogin called with the hbws_username and
                ' hbws_password values. Its user number and session id are sent as the
                ' authentication header on the calls below.
                auth.UserNum = login.userNum
                auth.SessionID = login.sessionId.ToString
                StateCU.HbAuthenticationHeaderValue = auth

                Dim i As Integer = 0
                ' Holds the latest year in the structure's summary. It stays 0 when the first call
                ' returns no records, and that 0 is then passed to the second call.
                Dim smax_year As Int16 = 0
                Dim name_short As String = ""

                Dim data As us.co.state.zalmenex.www.CropIrrigationSummary() = Nothing
                ' Only the first row of the structures table supplies the WDID, for both calls.
                data = StateCU.GetCropIrrigationSummary_WDID(StateCUSourceDataSet.Tables("structures").Rows(0)("wdid"))

                For i = 0 To (data.Length) - 1 Step 1
                    If data(i).calYear > smax_year Then
                        smax_year = data(i).calYear
                    End If
                Next
                ' The second call fetches only that latest year's records; records spanning two
                ' years yield only the later year's acreages.
                data = StateCU.GetCropIrrigationSummary_WDIDYear(StateCUSourceDataSet.Tables("structures").Rows(0)("wdid"), smax_year)

                For i = 0 To (data.Length) - 1 Step 1
                    ' The record's landUse is converted to a full crop name so it can be compared
                    ' with the list's crop_name cells, which cover every crop because
                    ' NoneRadioButton is checked.
                    name_short = PublicFunctions.ConvertCropNameToOfficalName(data(i).landUse)
                    For Each row As DataGridViewRow In CropListDataGridView.Rows
                        ' A record for either wheat name ticks both wheat rows and adds its acres
                        ' to each, so fall 40 and spring 10 leave both rows at 50. Any other name
                        ' ticks only the exactly matching row. Several records for one crop add
                        ' up, starting from the 0.0 that UpdateCropListTable set.
                        If name_short = "WHEAT_FALL.TR21" Or name_short = "WHEAT_SPRING.TR21" Then
                            If row.Cells("crop_name").Value = "WHEAT_FALL.TR21" Or row.Cells("crop_name").Value = "WHEAT_SPRING.TR21" Then
                                row.Cells("select_crop").Value = True
                                row.Cells("crop_acres").Value += data(i).acresTotal
                            End If
                        Else
                            If row.Cells("crop_name").Value = name_short Then
                                row.Cells("select_crop").Value = True
                                row.Cells("crop_acres").Value += data(i).acresTotal
                            End If
                        End If
                    Next
                Next
            Else
                Me.Label2.Visible = True
                Me.Label2.Text = "Select crops using the check box and enter acres of each.  Be sure to refresh the list so that it contains all the crops you will need before entering data."
                ' Uses the same TR21 default as the climate station branch, but the column header
                ' here is "Acres".
                Me.CoefTypeRadioButton.Checked = True
                For Each row2 As DataGridViewRow In SearchCriteriaDataGridView.Rows
                    If row2.Cells("extension").Value = "TR21" Then
                        row2.Selected = True
                    End If
                Next
                Call UpdateCropListTable()
            End If
        End If

        ' The elevation adjustment starts unticked on every load, so the Continue handler writes
        ' flag 0 unless the user ticks it.
        Me.TR21ElevAdjCheckBox.Checked = False

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub UpdateCropListTable()
        'Fill the list of crops
        Dim crop_list As DataTable = PublicFunctions.StateCUDataSet.Tables("wizard_crop_list")
        crop_list.Clear()

        ' If none of the three radio buttons is checked, the list is left empty.
        If Me.NoneRadioButton.Checked = True Then
            'Show everything
            For Each CropRow As DataRow In PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics").Rows
                Dim crop_list_row As DataRow = crop_list.NewRow
                crop_list_row("select_crop") = False
                crop_list_row("crop_name") = CropRow("crop_name")
                crop_list_row("crop_acres") = 0.0
                crop_list.Rows.Add(crop_list_row)
            Next
        ElseIf Me.CropTypeRadioButton.Checked = True Then
            'Show everything with the same crop type
            If Me.SearchCriteriaDataGridView.SelectedRows.Count = 0 Then
                ' With no selected search row, the crop type mode falls back to listing every
                ' crop, as the coefficient mode does below.
                For Each CropRow As DataRow In PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics").Rows
                    Dim crop_list_row As DataRow = crop_list.NewRow
                    crop_list_row("select_crop") = False
                    crop_list_row("crop_name") = CropRow("crop_name")
                    crop_list_row("crop_acres") = 0.0
                    crop_list.Rows.Add(crop_list_row)
                Next
            Else
                Dim crop_name_base As String = ""
                Dim crop_name_extension As String = ""
                For Each CropRow As DataRow In PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics").Rows
                    'Get the short crop name
                    crop_name_base = ""
                    crop_name_extension = ""
                    PublicFunctions.ParseCropName(CropRow("crop_name").ToString, ".", crop_name_base, crop_name_extension)
                    ' Only the first selected row of the search grid is compared: by base here,
                    ' and by extension in the coefficient branch.
                    If crop_name_base = Me.SearchCriteriaDataGridView.SelectedRows(0).Cells("base").Value Then
                        Dim crop_list_row As DataRow = crop_list.NewRow
                        crop_list_row("select_crop") = False
                        crop_list_row("crop_name") = CropRow("crop_name")
                        crop_list_row("crop_acres") = 0.0
                        crop_list.Rows.Add(crop_list_row)
                    End If
                Next
            End If
        ElseIf Me.CoefTypeRadioButton.Checked = True Then
            'Show everything with the same coefficient type
            If Me.SearchCriteriaDataGridView.SelectedRows.Count = 0 Then
                For Each CropRow As DataRow In PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics").Rows
                    Dim crop_list_row As DataRow = crop_list.NewRow
                    crop_list_row("select_crop") = False
                    crop_list_row("crop_name") = CropRow("crop_name")
                    crop_list_row("crop_acres") = 0.0
                    crop_list.Rows.Add(crop_list_row)
                Next
            Else
                Dim crop_name_base As String = ""
                Dim crop_name_extension As String = ""
                For Each CropRow As DataRow In PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics").Rows
                    'Get the short crop name
                    crop_name_base = ""
                    crop_name_extension = ""
                    PublicFunctions.ParseCropName(CropRow("crop_name").ToString, ".", crop_name_base, crop_name_extension)
                    If crop_name_extension = Me.SearchCriteriaDataGridView.SelectedRows(0).Cells("extension").Value Then
                        Dim crop_list_row As DataRow = crop_list.NewRow
                        crop_list_row("select_crop") = False
                        crop_list_row("crop_name") = CropRow("crop_name")
                        crop_list_row("crop_acres") = 0.0
                        crop_list.Rows.Add(crop_list_row)
                    End If
                Next
            End If
        End If
        ' Rebinding and reformatting the columns below can raise CellValidating. Clearing the flag
        ' makes that handler ignore those events until the grid is set up.
        dgv_ready = False
        'Display the headers
        With Me.CropListDataGridView
            ' Binding the same table again lets the column settings below apply, with
            ' MyColumnHeader as the value column header.
            .DataSource = PublicFunctions.StateCUDataSet.Tables("wizard_crop_list")
            With .Columns("select_crop")
                .Visible = True
                .ReadOnly = False
                .Width = 25
                .HeaderText = ""
                .DisplayIndex = 0
            End With
            With .Columns("crop_name")
                .Visible = True
                .ReadOnly = True
                .Width = 215
                .HeaderText = "Crop Name"
                .DisplayIndex = 1
            End With
            With .Columns("crop_acres")
                .Visible = True
                .ReadOnly = False
                .Width = 80
                .HeaderText = MyColumnHeader
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .DisplayIndex = 2
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
        End With
        dgv_ready = True
    End Sub

    Private Sub GenerateCropListButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateCropListButton.Click
        Me.Cursor = Cursors.WaitCursor
        Call UpdateCropListTable()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CropViewInfoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropViewInfoButton.Click
        ' Passes the current list row's crop name to the preview form before showing it.
        CropDataPreviewForm.CropName = Me.CropListDataGridView.CurrentRow.Cells("crop_name").Value
        CropDataPreviewForm.Show()
    End Sub

    Private Sub CropTypeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CropTypeRadioButton.CheckedChanged
        ' CheckedChanged fires on both the newly checked and the unchecked button, and only the
        ' checked one acts. It binds the distinct crop bases, shows only the base column and
        ' selects the first row, so a later refresh filters by it.
        If Me.CropTypeRadioButton.Checked = True Then
            Me.Cursor = Cursors.WaitCursor
            With Me.SearchCriteriaDataGridView
                .Enabled = True
                .DataSource = PublicFunctions.StateCUDataSet.Tables("crop_names_base")
                For Each col As DataGridViewColumn In .Columns
                    col.Visible = False
                Next
                With .Columns("base")
                    .Visible = True
                    .Width = 200
                    .HeaderText = "Crop Type"
                    .DisplayIndex = 0
                End With
                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If
            End With
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CoefTypeRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoefTypeRadioButton.CheckedChanged
        If Me.CoefTypeRadioButton.Checked = True Then
            Me.Cursor = Cursors.WaitCursor
            With Me.SearchCriteriaDataGridView
                .Enabled = True
                ' Shows extension and long_name from crop_names_extension. Selecting row 0 gives
                ' UpdateCropListTable a default filter.
                .DataSource = PublicFunctions.StateCUDataSet.Tables("crop_names_extension")
                For Each col As DataGridViewColumn In .Columns
                    col.Visible = False
                Next
                With .Columns("extension")
                    .Visible = True
                    .Width = 70
                    .HeaderText = "Coef Type"
                    .DisplayIndex = 0
                End With
                With .Columns("long_name")
                    .Visible = True
                    .Width = 200
                    .HeaderText = "Long Name"
                    .DisplayIndex = 1
                End With
                If .Rows.Count > 0 Then
                    .Rows(0).Selected = True
                End If
            End With
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub NoneRadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneRadioButton.CheckedChanged
        If Me.NoneRadioButton.Checked = True Then
            Me.Cursor = Cursors.WaitCursor
            With Me.SearchCriteriaDataGridView
                .Enabled = True
                ' Unbinding empties the search grid; the None branch of UpdateCropListTable never
                ' reads it.
                .DataSource = Nothing
            End With
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub CropListDataGridView_CellValidating(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
    Handles CropListDataGridView.CellValidating

        ' Only column index 2 is checked, and only while dgv_ready is True. bool_cli_scen picks
        ' which rule applies.
        If dgv_ready Then
            Select Case e.ColumnIndex
                Case 2
                    If bool_cli_scen Then
                        check_percentage(e)
                    Else
                        check_acres(e)
                    End If
                    Exit Select
            End Select
        End If

    End Sub

    'Check to make sure the number enter is a number, it is not negative, and it is not too large.
    'Climate station scenario values cannot be > 100. 
    Private Shared Sub check_percentage(ByVal newValue As DataGridViewCellValidatingEventArgs)
        ' An empty cell is refused, so a value can be replaced but not cleared. Values from 0 to
        ' 100 inclusive are accepted: "100" passes, while "100.5", "-1" and any text that does not
        ' parse as Single are refused.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a percentage value (0-100)", newValue)
        Else
            Dim acr As Single
            If Not Single.TryParse(newValue.FormattedValue.ToString, acr) Then
                NotifyUserAndForceRedo("Please enter a percentage value (0-100)", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString) < 0 Then
                NotifyUserAndForceRedo("Please enter a percentage value (0-100)", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString) > 100 Then
                NotifyUserAndForceRedo("Please enter a percentage value (0-100)", newValue)
            End If
        End If
    End Sub

    'Check to make sure the number enter is a number, it is not negative, and it is not too large.
    Private Shared Sub check_acres(ByVal newValue As DataGridViewCellValidatingEventArgs)
        ' Runs the same tests as check_percentage, but with a range of 0 to 1,000,000 acres and a
        ' separate message for each failure.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter an acreage value", newValue)
        Else
            Dim acr As Single
            If Not Single.TryParse(newValue.FormattedValue.ToString, acr) Then
                NotifyUserAndForceRedo("Please enter an acreage value", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString) < 0 Then
                NotifyUserAndForceRedo("Please enter an acreage value >= 0.0", newValue)
            ElseIf Single.Parse(newValue.FormattedValue.ToString) > 1000000 Then
                NotifyUserAndForceRedo("Please enter an acreage value <= 1,000,000", newValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting Cancel keeps the edit from being committed and holds focus on that cell until a
    ''' valid value is entered.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        newValue.Cancel = True
    End Sub

End Class
