''' <summary>
''' Shows one station's historical daily solar radiation as a year-by-month grid, lets the user
''' type, paste, scale and shift values, keeps a per-row average column, and writes the data back to
''' the sol file. On load, the station chosen in frmClimInfo_Alternative's list is pulled from the
''' shared source dataset into a 3-D array prefilled with -999, then copied into a DataTable bound
''' to the grid. Typed edits pass CellValidating for a range check and then CellValueChanged, which
''' sets the dirty flag and recomputes that row's average. Bulk operations switch those handlers off
''' with dgv_ready and recompute all averages themselves. Saving replaces the station's rows in the
''' source table and regenerates the file, and closing asks to save when dirty_flag is set.
''' </summary>
Friend Class frmSOL2
    Inherits System.Windows.Forms.Form

    Private CurrentStructureIndex As Integer
    ''' <summary>
    ''' Backing table for the grid, with one row per year and month. Column positions are relied on
    ''' elsewhere: 0 is year, 1 is month, 2 to 32 are days 1 to 31, and 33 is the average.
    ''' </summary>
    Dim dt As DataTable
    'dt is data table
    Dim dgv_ready As Boolean 'to tell whether the datagridview is loaded
    ''' <summary>
    ''' Set by cell edits, paste, scale and shift. Cleared after load and after save. Checked in
    ''' FormClosing.
    ''' </summary>
    Dim dirty_flag As Boolean 'to tell whether unsaved changes have been made
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles _mnuCopyVisible_1.Click, CopyToolStripMenuItem.Click
        copyToClipboard(dgv_daily_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Dim valuesPasted As Integer

        ' With dgv_ready False, CellChanged and CellValidating ignore every pasted cell, so
        ' averages are recomputed once afterwards instead of per cell.
        dgv_ready = False
        ' The bounds 0 and 5000 match the non-missing range that check_value enforces on typed
        ' entries.
        valuesPasted = pasteFromClipboardCSVConstrained(dgv_daily_values, 0, 5000)
        If valuesPasted > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                             ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Dim CountOfCellsAlteredValues As Integer

        dgv_ready = False
        ' The first pair, 0 and 5000, matches the cell value range. The second pair, 0 and 100.0,
        ' is passed as a further limit to the helper. Averages are refreshed only when at least
        ' one cell changed.
        CountOfCellsAlteredValues = ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0, 5000, 0, 100.0)
        If CountOfCellsAlteredValues > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub


    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                            ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Dim CountOfCellsAlteredValues As Integer

        dgv_ready = False
        ' Same pattern as scaling: the value range 0 to 5000 plus a second pair of limits, -1000.0
        ' and 1000.0. The dirty flag and averages are updated only when the helper reports altered
        ' cells.
        CountOfCellsAlteredValues = ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0, 5000, -1000.0, 1000.0)
        If CountOfCellsAlteredValues > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_daily_values.SelectAll()
    End Sub

    Private Sub frmSOL2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strsql As String
        Dim dr As DataRow
        Dim data_array(,,) As Single
        Dim i, j, k, inyear, inmonth, inday As Int16
        Dim found_value As Single
        ' The wait cursor and splash form are shown before the file is parsed, and the splash is
        ' closed only after the grid is configured.
        Me.Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()
        dgv_ready = False
        dirty_flag = False
        'Display station info in the heading:
        Label1.Text = "Historical daily solar radiation for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)
        Label2.Text = "Values are historical daily solar radiation (units = lang).  -999 represents missing data." & vbCrLf & "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. Changes that are not committed are not saved and are lost when the form closes. Pressing ""Esc"" before committing reverts the cell to its original value."
        ' Fills the "stations_daily_sol" table of StateCUSourceDataSet, which is read next and
        ' later rewritten by save.
        LoadSOLFileIntoSourceDataset(solfile)
        Dim dt_sol As DataTable = StateCUSourceDataSet.Tables("stations_daily_sol")
        'A datatable is what is used to populate the datagridview

        dt = New DataTable()
        ' The column order here fixes the positional indices used by update_totals, CellChanged,
        ' CellValidating and save.
        With dt.Columns
            .Add("year", GetType(Int16))
            .Add("month", GetType(Int16))
            For inday = 1 To 31
                .Add("day" & inday.ToString, GetType(Single))
            Next
            .Add("average", GetType(Single))
        End With

        'Put data into array data_array
        ReDim data_array((solmaxyr - solminyr), 11, 30)
        ' Every slot starts as -999 so any day without a record shows as missing. That includes
        ' impossible dates such as February 30.
        For i = 0 To (solmaxyr - solminyr) Step 1
            For j = 0 To 11 Step 1
                For k = 0 To 30 Step 1
                    data_array(i, j, k) = -999
                Next
            Next
        Next
        strsql = ""
        ' Single quotes in the station id are doubled so the DataTable.Select filter expression
        ' stays valid. The id comes from the second subitem of the selected list entry.
        strsql = "id = " & "'" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text).Replace("'", "''") & "'"
        For Each dr In dt_sol.Select(strsql)
            ' Source columns are read by position: 1 year, 2 month, 3 day, 4 value. For example,
            ' year solminyr+2, month 3, day 15 lands in data_array(2, 2, 14).
            inyear = dr(1)
            inmonth = dr(2)
            inday = dr(3)
            found_value = dr(4)
            data_array(inyear - solminyr, inmonth - 1, inday - 1) = found_value
        Next

        'Put data from input file into datatable
        For k = solminyr To solmaxyr Step 1
            ' One grid row per month of each year, so a range of 1990 to 1991 gives 24 rows in
            ' chronological order.
            For j = 1 To 12 Step 1
                dr = dt.NewRow()
                dr.Item("year") = k
                dr.Item("month") = j
                For i = 1 To 31 Step 1
                    dr.Item("day" & i.ToString) = data_array(k - solminyr, j - 1, i - 1)
                Next
                ' This is only a placeholder; update_all_totals near the end of load writes the
                ' real average.
                dr.Item("average") = 0.0
                dt.Rows.Add(dr)
            Next j
        Next k


        With dgv_daily_values
            .DataSource = dt
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)

            .AllowUserToOrderColumns = False
            'other properties set in Columns (below).
            With .Columns("year")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With
            With .Columns("month")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Month"
                .DisplayIndex = 1
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With
            ' Only the day columns are editable. DisplayIndex i+1 places Day 1 right after Year
            ' and Month, at position 2.
            For i = 1 To 31
                With .Columns("day" & i.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .HeaderText = "Day " & i.ToString
                    .DisplayIndex = i + 1
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "###0.0"
                End With
            Next
            With .Columns("average")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Average"
                .DisplayIndex = 33
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "###0.0"
                .Frozen = False
            End With
        End With
        ' Averages are computed while dgv_ready is still False, so writing them triggers no dirty
        ' marking. dirty_flag is then reset so the form opens with no pending changes.
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        update_all_totals()
        dgv_ready = True
        dirty_flag = False
        Me.Focus()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Recomputes the average for each grid row. Bulk operations and load call this after disabling
    ''' the per-cell handlers.
    ''' </summary>
    Private Sub update_all_totals()
        Dim i As Int16
        For i = 0 To dgv_daily_values.Rows.Count - 1
            Call update_totals(i)
        Next
    End Sub

    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        Dim title, ylabel, xlabel As String
        ylabel = "Solar Radiation (lang)"
        xlabel = "Date"
        title = Label1.Text
        ' The chart title reuses the heading built on load, which includes the station id and
        ' name.
        CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, "DailyClimateDataChart.xlt", xlabel, ylabel, title)
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' The shared InpFile1 is pointed at the current sol file before frmInputFileInfo is shown
        ' modally.
        InpFile1 = solfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        save()
        ' The flag is cleared after save returns so a later close does not prompt again.
        dirty_flag = False
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        save_as()
    End Sub

    Private Sub save_as()
        SaveFileDialog1.Filter = "Historical daily solar radiation (*.sol)|*.sol|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        ' The dialog opens in the current sol file's folder, which must be read before solfile is
        ' reassigned below.
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(solfile).DirectoryName
        If (SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            solfile = SaveFileDialog1.FileName
            save()
            dirty_flag = False
            ' After writing the new sol file, the rcu data is reloaded, checked, copied to the
            ' target dataset and rewritten to rcufile. This follows the same source-to-target
            ' sequence save uses for sol data, with a header noting the updated sol file name.
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            Dim commentstring As String
            commentstring = "# Modified (updated sol file name) by the StateCU GUI on: " & Date.Now() & " by user: " & My.User.Name
            CreateRCUFileFromTargetDataset(rcufile, commentstring)
        End If
    End Sub

    ''' <summary>
    ''' Replaces this station's records in the shared source table with the grid contents, then
    ''' builds the target dataset and writes solfile.
    ''' </summary>
    Private Sub save()

        'Stick the data back into the dataset so that the file manager can be used

        Dim dt_sol As DataTable = StateCUSourceDataSet.Tables("stations_daily_sol")
        'Copy in the recordes, except get rid of the ones that are about to be replaced
        Dim dr As DataRow
        'Delete the records
        For Each dr In dt_sol.Select("id = " & "'" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text).Replace("'", "''") & "'")
            ' Select returns an array, so marking rows deleted inside this loop does not disturb
            ' the iteration.
            dr.Delete()
        Next
        'Stick the contents of the databale into the source table
        ''''''''''''''''''''''''''''''''''''''
        '   Put the data into the data table
        ''''''''''''''''''''''''''''''''''''''
        Dim irow As Int16
        Dim iday As Int16
        Dim drn As DataRow
        For irow = 0 To dt.Rows.Count - 1 Step 1
            ' iday is a grid column index from 2 to 32, so the stored day is iday-1. Each grid row
            ' yields 31 records, including -999 entries for nonexistent dates; 24 months give 744
            ' records.
            For iday = 2 To 32 Step 1
                drn = dt_sol.NewRow()
                drn.Item("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                drn.Item("year") = dt.Rows(irow)(0)
                drn.Item("month") = dt.Rows(irow)(1)
                drn.Item("day") = iday - 1
                ' The value is taken from the bound DataTable, so only committed cell edits are
                ' saved.
                drn.Item("solar_rad") = dt.Rows(irow)(iday)
                dt_sol.Rows.Add(drn)
            Next iday
        Next irow

        'Remove commented time series
        CopySOLCopiedRecordsFromSourceToTargetDataset()
        ' The target dataset is filled first because CreateSOLFileFromTargetDataset writes from
        ' it. The header line records the time and the current user.
        CopySOLFileFromSourceToTargetDataset()

        CreateSOLFileFromTargetDataset(solfile, "# Modified by the StateCU GUI on: " & Date.Now() & " by user: " & My.User.Name)
    End Sub

    Private Sub frmSOL2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean
        Dim UnloadMode As System.Windows.Forms.CloseReason
        Dim response As DialogResult
        If dirty_flag = True Then
            ' Only Yes and No are offered, so the close cannot be cancelled from this prompt. No
            ' discards the changes.
            response = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = Windows.Forms.DialogResult.Yes Then
                save()
            End If
        End If
        dt.Clear() 'clear the data table so this won't appear in later forms
        Cancel = eventArgs.Cancel
        UnloadMode = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub dataGridView1_DataError(ByVal sender As Object, _
        ByVal e As DataGridViewDataErrorEventArgs) _
        Handles dgv_daily_values.DataError
        ' Reports only failures raised while committing a cell, such as text that cannot be
        ' converted to the Single day column. Other data errors are left to the grid's defaults.
        If (e.Exception IsNot Nothing) AndAlso _
            e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Invalid cell entry.  Solar radiation must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If
    End Sub

    Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
        ' Clears any row error text once the cell passes validation.
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
        If dgv_ready Then
            Select Case e.ColumnIndex
                Case 0
                Case 1
                ' Column 33 must be skipped because update_totals writes it, which raises this
                ' event again. Year and month are read-only.
                Case 33 'totals column
                Case Else
                    dirty_flag = True
                    update_totals(e.RowIndex)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Averages the days that exist in the row's month, choosing 28, 29, 30 or 31 day columns from
    ''' the month and year. A single -999 makes the whole month -999. For example, April with 30
    ''' values of 500 gives 15000 / 30 = 500.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Int16)
        Dim dayssummed As Int16
        Dim cumulativesum As Single
        Dim dayindex As Int16
        Dim singlevalue As Single
        Dim dgv As DataGridView

        dgv = dgv_daily_values
        cumulativesum = 0
        dayssummed = 0
        'Uses dgv.Item(x, y) instead of dgv.Rows(x).Cells(y) to get at the actual values, not the formatted values (e.g. interpolated)
        'Go through the monthly loop and add up the days of the month in the datagridview unless a value is missing
        For dayindex = 2 To 29 Step 1
            ' Values are parsed from their string form, and columns 2 to 29 (days 1 to 28) are
            ' included for every month.
            singlevalue = Single.Parse(dgv.Item(dayindex, row_index).Value.ToString)
            ' Once cumulativesum becomes -999 it stays -999, acting as a sticky missing flag for
            ' the rest of the row.
            If singlevalue = -999 Or cumulativesum = -999 Then 'if a missing value or already encountered a missing value, character or formula in a cell, whole month's value is missing
                cumulativesum = -999
            Else
                cumulativesum = cumulativesum + Single.Parse(dgv.Item(dayindex, row_index).Value.ToString)
                dayssummed = dayssummed + 1
            End If
        Next
        Select Case dgv.Item(1, row_index).Value
            ' February adds its day 29 (column 30) only in a leap year.
            Case 2
                ' In a non-leap year February stops at 28 days, and its day 29 to 31 cells are
                ' ignored even if they hold values.
                If Date.IsLeapYear(CInt(dgv.Item(0, row_index).Value)) Then
                    singlevalue = Single.Parse(dgv.Item(30, row_index).Value.ToString)
                    If (singlevalue = -999 Or cumulativesum = -999) Then
                        cumulativesum = -999
                    Else
                        cumulativesum = cumulativesum + singlevalue
                        dayssummed = dayssummed + 1
                    End If
                End If
            Case 4, 6, 9, 11
                ' Months with 30 days add columns 30 and 31, which are days 29 and 30.
                For dayindex = 30 To 31 Step 1
                    singlevalue = Single.Parse(dgv.Item(dayindex, row_index).Value.ToString)
                    If (singlevalue = -999 Or cumulativesum = -999) Then 'if a missing value or already encountered a missing value, character or formula in a cell, whole month's value is missing
                        cumulativesum = -999
                    Else
                        cumulativesum = cumulativesum + Single.Parse(dgv.Item(dayindex, row_index).Value.ToString)
                        dayssummed = dayssummed + 1
                    End If
                Next dayindex
            Case Else
                ' All other months, including a non-February 12 or 1, add days 29 to 31 from
                ' columns 30 to 32.
                For dayindex = 30 To 32 Step 1
                    singlevalue = Single.Parse(dgv.Item(dayindex, row_index).Value.ToString)
                    If (singlevalue = -999 Or cumulativesum = -999) Then 'if a missing value or already encountered a missing value, character or formula in a cell, whole month's value is missing
                        cumulativesum = -999
                    Else
                        cumulativesum = cumulativesum + Single.Parse(dgv.Item(dayindex, row_index).Value.ToString)
                        dayssummed = dayssummed + 1
                    End If
                Next dayindex
        End Select

        ' When the sum is not -999 at least 28 days were added, so dayssummed is never zero in the
        ' division.
        If cumulativesum = -999 Then
            dgv.Item(33, row_index).Value = -999
        Else
            dgv.Item(33, row_index).Value = cumulativesum / dayssummed
        End If
    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) _
        Handles dgv_daily_values.CellValidating
        ' Year, month and average are not validated, and nothing is validated while dgv_ready is
        ' False during bulk operations.
        If dgv_ready Then
            Select Case e.ColumnIndex
                Case 0
                Case 1
                Case 33 'totals column
                Case Else
                    CheckValue(e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Rejects an empty entry, then anything that does not parse as a Single, then a parsed value
    ''' outside the allowed range. Each rejection cancels the edit.
    ''' </summary>
    Private Sub CheckValue(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim new_value As Single = 0
        If (String.IsNullOrEmpty(newValue.FormattedValue.ToString())) Then
            'Check to make sure new value is not empty
            NotifyUserAndForceRedo("Please enter a solar radiation value", _
                newValue)

        ElseIf Single.TryParse(newValue.FormattedValue.ToString(), new_value) Then
            ' Check to make sure new value's type
            ' is convertible to Single.

            If (Not check_value(new_value)) Then
                'If both checks pass then check for range, if range fails display the message:
                NotifyUserAndForceRedo("Daily solar radiation (lang) must be a number between 0 and 5000.", _
                    newValue)
            End If
        Else
            NotifyUserAndForceRedo("Daily solar radiation must be a number", _
                newValue)
        End If
    End Sub

    ''' <summary>
    ''' Accepts the missing-value marker -999 or any value from 0 to 5000 inclusive. For example,
    ''' 5000 passes while -5 and 5000.1 fail.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            Case -999
                Return True
            Case 0 To 5000
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Setting Cancel keeps the cell in edit mode, so the user must enter a valid value or press
    ''' Esc to revert.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo( _
        ByVal errorMessage As String, _
         ByVal newValue As DataGridViewCellValidatingEventArgs)

        MessageBox.Show(errorMessage)

        ' Cancel the user's cell update operation.
        newValue.Cancel = True

    End Sub
End Class
