' Shows one station's historical daily maximum temperatures as an editable grid, with one row per
' year and month, 31 day columns and a computed monthly average, and writes edits back to the TMX
' file. On load, the rows for the station selected in frmClimInfo_Alternative's list are read from
' the shared source dataset into a year/month/day array prefilled with -999. That array is then
' copied into a local DataTable bound to the grid. Typed edits, pastes, scaling and shifting set
' dirty_flag and recompute averages through update_totals, while dgv_ready silences the per-cell
' handlers during loading and bulk operations. Saving replaces the station's rows in the source
' table and regenerates the TMX file; Save As also regenerates the RCU file, and closing offers to
' save when dirty_flag is set.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class frmTMX2
    Inherits System.Windows.Forms.Form

    Private CurrentStructureIndex As Integer 'current structure being edited

    'Declare variables
    Private dt As DataTable
    ''' <summary>
    ''' False while the grid is being filled or bulk-edited, so CellChanged and CellValidating do
    ''' nothing; it is set back to True once the operation has finished.
    ''' </summary>
    Private dgv_ready As Boolean
    ''' <summary>
    ''' Set by any day-cell change or by a bulk operation that altered cells, cleared after load and
    ''' after save, and checked when the form closes.
    ''' </summary>
    Private dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        copyToClipboard(dgv_daily_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        ' Turning dgv_ready off stops every pasted cell from triggering its own row recalculation
        ' and dirty marking; the totals are recomputed once afterwards instead.
        dgv_ready = False

        ' The -150 to 150 bounds match the range that check_value enforces for typed entries.
        Dim rowsPasted As Integer = pasteFromClipboardCSVConstrained(dgv_daily_values, -150, 150)
        If rowsPasted > 0 Then
            dirty_flag = True
            update_all_totals()
        End If

        dgv_ready = True
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        dgv_ready = False

        ' The first pair of bounds matches the -150 to 150 temperature range used by check_value;
        ' averages are recomputed only if some cell actually changed.
        Dim cellsAltered As Integer = ScaleDataGridViewSelectionConstrained(dgv_daily_values, -150, 150, -10, 10)

        If cellsAltered > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        dgv_ready = False

        ' Same pattern as scaling: the first bounds match the temperature range, and totals and
        ' dirty_flag are updated only when cells were altered.
        Dim cellsAltered As Integer = ShiftDataGridViewSelectionConstrained(dgv_daily_values, -150, 150, -100, 100)

        If cellsAltered > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_daily_values.SelectAll()
    End Sub


    ''' <summary>
    ''' The grid must be fully built and its totals computed before dgv_ready becomes True,
    ''' otherwise each cell written here would be treated as a user edit.
    ''' </summary>
    Private Sub frmTMX2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()


        dgv_ready = False
        dirty_flag = False


        ' The station id in subitem 1 of the selected list item is also the key used later to
        ' filter and save this station's rows.
        Label1.Text = "Historical daily maximum temperature for station: " + frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text() & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text())
        Label2.Text = "Values are historical daily maximum temperature in deg F.  -999 represents missing data." & vbCrLf & _
            "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. Changes that are " & _
            "not committed are not saved and are lost when the form closes. Pressing ""Esc"" before " & _
            "committing reverts the cell to its original value."

        ' Loads tmxfile into the shared source dataset before its stations_daily_tmx table is read
        ' below.
        LoadTMXFileIntoSourceDataset(tmxfile)

        Dim tmxTable As DataTable
        tmxTable = StateCUSourceDataSet.Tables("stations_daily_tmx")


        ' The column order fixes the positions the rest of the form relies on: year is 0, month is
        ' 1, day1 to day31 are 2 to 32, and average is 33.
        dt = New DataTable

        With dt.Columns
            .Add("year", GetType(System.Int16))
            .Add("month", GetType(System.Int16))
            Dim i As Int16
            For i = 1 To 31
                .Add("day" & i.ToString(), GetType(System.Single))
            Next

            .Add("average", GetType(System.Single))
        End With

        ' VB array bounds are inclusive, so years from tmxminyr to tmxmaxyr take one slot each
        ' (1950 to 2000 gives 51), with 12 month slots and 31 day slots.
        Dim tmx(tmxmaxyr - tmxminyr, 11, 30) As Single
        Dim year, month, day As Int16

        ' Prefilling with -999 makes any date absent from the table, including nonexistent dates
        ' such as Feb 30, show as missing.
        For year = 0 To tmxmaxyr - tmxminyr
            For month = 0 To 11
                For day = 0 To 30
                    tmx(year, month, day) = -999
                Next
            Next
        Next

        Dim expression As String

        expression = ""

        ' Doubling single quotes keeps an id containing an apostrophe a valid literal inside the
        ' DataTable filter.
        expression = "id = '" + Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text()), "'", "''") + "'"

        Dim aRow As DataRow
        Dim curr_year, curr_month, curr_day As Int16
        Dim curr_tmx As Single

        For Each aRow In tmxTable.Select(expression)
            'Extract data from rows filtered by select criteria
            curr_year = CShort(aRow(1))
            curr_month = CShort(aRow(2))
            curr_day = CShort(aRow(3))
            curr_tmx = CSng(aRow(4))
            ' Columns are read by position: 1 is year, 2 is month, 3 is day and 4 is temperature.
            ' With tmxminyr 1950, a reading for 1975-03-15 lands in tmx(25, 2, 14).
            tmx(curr_year - tmxminyr, curr_month - 1, curr_day - 1) = curr_tmx
        Next

        'Copy data from array into data table
        Dim temp_row As DataRow


        ' One grid row is made for every month in the year range, even if the station has no data
        ' for it; such rows hold only -999.
        For year = tmxminyr To tmxmaxyr
            For month = 1 To 12
                temp_row = dt.NewRow
                temp_row("year") = year
                temp_row("month") = month

                For day = 1 To 31
                    temp_row("day" & day.ToString) = tmx(year - tmxminyr, month - 1, day - 1)
                Next
                ' A placeholder that update_all_totals overwrites once the grid is bound.
                temp_row("average") = CDbl(0)
                dt.Rows.Add(temp_row)

            Next
        Next


        With dgv_daily_values
            .DataSource = dt
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .AllowUserToOrderColumns = False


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

            For i As Int16 = 1 To 31
                With .Columns("day" & i.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .HeaderText = "Day " & i.ToString
                    ' Display positions follow the table layout: Day 1 appears at position 2,
                    ' after Year and Month.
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

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        ' Must run after binding because update_totals reads the grid cells, not dt. dgv_ready is
        ' still False, so writing the averages does not mark the form dirty.
        update_all_totals()


        dgv_ready = True
        dirty_flag = False

        Me.BringToFront()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Recomputes every row's average; the Int16 index limits this to 32768 rows.
    ''' </summary>
    Private Sub update_all_totals()
        Dim rowIndex As Int16
        With dgv_daily_values
            For rowIndex = 0 To .Rows.Count - 1
                update_totals(rowIndex)
            Next
        End With
    End Sub
    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, "DailyClimateDataChart.xlt", "Date", "Temperature (deg F)", Label1.Text)
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = tmxfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        save()
        ' Clearing the flag after saving means a later close will not prompt again.
        dirty_flag = False
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        save_as()
    End Sub

    Private Sub save_as()

        With SaveFileDialog1
            .Filter = "Historical daily maximum temperature (*.tmx)|*.tmx|All Files (*.*)|*.*"
            .FilterIndex = 1
            .FileName = ""
            .InitialDirectory = My.Computer.FileSystem.GetFileInfo(tmxfile).DirectoryName
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' tmxfile is replaced before save so that save writes to the chosen path, and the
                ' RCU rewrite that follows records the new name.
                tmxfile = .FileName
                save()
                dirty_flag = False
                ' The RCU data is reloaded into the source dataset, checked, copied to the target
                ' dataset and then written to rcufile with a header line describing the change.
                LoadRCUDataIntoSourceDataSet()
                CheckRCUDataInSourceDataSet()
                CopyRCUCopiedRecordsFromSourceToTargetDataset()
                CopyRCUFileFromSourceToTargetDataset()
                CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated TMX file name) by the StateCU GUI on: " & CStr(Date.Now) & " by user: " & My.User.Name)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Rebuilds the station's rows in the shared table from dt, then pushes the source dataset to
    ''' the target and writes tmxfile.
    ''' </summary>
    Private Sub save()

        Dim tmxTable As DataTable
        Dim iRow As DataRow
        tmxTable = StateCUSourceDataSet.Tables("stations_daily_tmx")

        Dim intI, intJ As Int16

        ' All existing rows for the selected station are deleted first, so the rows added below
        ' fully replace them.
        For Each iRow In tmxTable.Select("id = '" + Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text()), "'", "''") + "'")
            iRow.Delete()
        Next

        Dim new_row As DataRow

        For intI = 0 To dt.Rows.Count - 1
            ' Columns 2 to 32 are day1 to day31, so the day number is intJ - 1 (intJ 2 gives day
            ' 1). Every month gets 31 rows, including dates such as Feb 31 that carry -999.
            For intJ = 2 To 32
                new_row = tmxTable.NewRow
                new_row("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text())
                new_row("year") = dt.Rows(intI)(0)
                new_row("month") = dt.Rows(intI)(1)
                new_row("day") = intJ - 1
                ' Values are copied unchanged, so -999 missing markers are written out as stored.
                new_row("temp") = dt.Rows(intI)(intJ)
                tmxTable.Rows.Add(new_row)
            Next
        Next

        tmxTable = Nothing

        ' These shared routines copy the changed table to the target dataset and write tmxfile
        ' with a header stating the modification time and user.
        CopyTMXCopiedRecordsFromSourceToTargetDataset()
        CopyTMXFileFromSourceToTargetDataset()
        CreateTMXFileFromTargetDataset(tmxfile, "# Modified by the StateCU GUI on: " & CStr(Date.Now) & " by user: " & My.User.Name)
    End Sub
    Private Sub frmTMX2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A value typed but not committed is dropped before the dirty check.
        dgv_daily_values.CancelEdit()
        If dirty_flag Then
            Dim answer As DialogResult = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If answer = System.Windows.Forms.DialogResult.Yes Then
                ' Answering No discards the edits; the form closes either way.
                save()
            End If
        End If
        dt.Clear()
        ' Cancel is written back with its own value, so this handler leaves the close request as
        ' it was.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub


    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError

        ' Only commit-time conversion failures show a message; because the event is handled here,
        ' other data errors pass without the grid's default dialog.
        If e.Exception IsNot Nothing AndAlso _
             e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Invalid cell entry.  Temperature must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If

    End Sub
    Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    Private Sub CellChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
        If dgv_ready = True Then
            ' Columns 0, 1 and 33 are read-only, so only day columns mark the form dirty and
            ' trigger a row recalculation.
            Select Case e.ColumnIndex
                Case 0, 1, 33 ' year, month, average
                    'not editable
                Case Else ' day1...day31
                    dirty_flag = True
                    update_totals(CShort(e.RowIndex))
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Averages only the day cells that exist in the row's month. If any of them is -999, the
    ''' average becomes -999.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Int16)
        Dim row_day_count As Int16
        Dim row_sum As Single

        Dim current_day_value As Single
        Dim is_missing As Boolean = False

        With dgv_daily_values

            row_sum = CSng(0)
            row_day_count = 0

            Dim d As Int16


            ' Columns 2 to 29 hold days 1 to 28, which every month has.
            For d = 2 To 29
                current_day_value = Single.Parse(.Item(d, row_index).Value.ToString())
                ' Once is_missing is set, later values are no longer summed; the partial sum is
                ' then unused because the average is replaced by -999.
                If current_day_value = -999 Or is_missing Then
                    is_missing = True
                Else
                    row_sum += Single.Parse(.Item(d, row_index).Value.ToString())
                    row_day_count += 1
                End If
            Next d

            ' February adds its day 29 (column 30) only in a leap year. 30-day
            ' months add columns 30 and 31 (days 29 and 30), and all other months add columns 30
            ' to 32 (days 29 to 31).
            Select Case .Item(1, row_index).Value
                Case 2
                    ' Add day 29 for Feb only in a leap year
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        ' Column 30 holds day 29.
                        current_day_value = Single.Parse(.Item(30, row_index).Value.ToString())
                        If current_day_value = -999 Or is_missing Then
                            is_missing = True
                        Else
                            row_sum += current_day_value
                            row_day_count += 1
                        End If
                    End If
                Case 4, 6, 9, 11
                    ' Do not add day 31 for Apr, Jun, Sep, Nov
                    For d = 30 To 31
                        current_day_value = Single.Parse(.Item(d, row_index).Value.ToString())
                        If current_day_value = -999 Or is_missing Then
                            is_missing = True
                        Else
                            row_sum += Single.Parse(.Item(d, row_index).Value.ToString())
                            row_day_count += 1
                        End If
                    Next d

                Case Else
                    ' Add all days for Jan, Mar, May, Jul, Aug, Oct, Dec
                    For d = 30 To 32
                        current_day_value = Single.Parse(.Item(d, row_index).Value.ToString())
                        If current_day_value = -999 Or is_missing Then
                            is_missing = True
                        Else
                            row_sum += Single.Parse(.Item(d, row_index).Value.ToString())
                            row_day_count += 1
                        End If
                    Next d
            End Select

            If is_missing Then
                ' A month with any missing day gets the -999 missing marker as its average.
                .Item(33, row_index).Value = CDbl(-999)
            Else
                ' Reaching this line means every valid day was counted, so the divisor is 28 to
                ' 31. For example, a non-leap February of 28 days at 40 each gives 1120 / 28 = 40.
                .Item(33, row_index).Value = row_sum / row_day_count
            End If

        End With

    End Sub

#Region "Validating value"
    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating
        ' Skipped while loading or during bulk edits, when the values come from code rather than
        ' typing.
        If dgv_ready Then
            Select Case e.ColumnIndex
                Case 0, 1, 33 ' year, month, average
                    'not editable
                Case Else ' day1...day31
                    CheckTemperature(e)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Checks the typed text in order: empty, then not a number, then outside the allowed range.
    ''' Each failure shows its own message and stops the cell from being committed.
    ''' </summary>
    Private Sub CheckTemperature(ByVal newValue As DataGridViewCellValidatingEventArgs)

        'Give brief, but descriptive error message if condition is not successful.
        'Cancel the value, if the condition was violated.

        Dim single_value As Single = 0

        'First, check for missing or null values

        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a temperature value", newValue)
            Exit Sub
        End If

        'Parse value if possible

        If Not Single.TryParse(newValue.FormattedValue.ToString(), _
                       single_value) Then
            NotifyUserAndForceRedo("A temperature must be a number", newValue)
            Exit Sub
        End If
        If Not check_value(single_value) Then
            NotifyUserAndForceRedo("Daily max temperature (deg F) must be a number between -150 and 150.", newValue)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' -999 is accepted as the missing-data marker, and the range is inclusive. For example, 150
    ''' and -999 pass, while 150.5 and -200 fail.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            Case -999
                Return True
            Case -150 To 150
                'between -150 and 150
                Return True
            Case Else
                Return False
        End Select
    End Function
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, _
                                              ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancelling keeps the cell in edit mode until the user enters a valid value or presses
        ' Esc.
        newValue.Cancel = True
    End Sub
#End Region
End Class
