Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.IO


Friend Class frmTMN2
    Inherits System.Windows.Forms.Form

    Dim CurrentStructureIndex As Integer '0 based index
    Dim dt As DataTable
    Dim dgv_ready As Boolean
    Dim dirty_flag As Boolean
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        copyToClipboard(Me.dgv_daily_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Dim rows_pasted As Integer
        ' Suspends per-cell events during the bulk change. Totals are rebuilt once, and only when
        ' something was pasted. The -150 and 150 limits match the range enforced in check_value.
        dgv_ready = False
        rows_pasted = pasteFromClipboardCSVConstrained(Me.dgv_daily_values, -150, 150)
        If rows_pasted > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Dim rows_scaled As Integer
        dgv_ready = False
        ' The first pair of limits matches the range enforced in check_value.
        rows_scaled = ScaleDataGridViewSelectionConstrained(Me.dgv_daily_values, -150, 150, -10, 10)
        If rows_scaled > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub
    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Dim rows_shifted As Integer
        dgv_ready = False
        ' The first pair of limits matches the range enforced in check_value.
        rows_shifted = ShiftDataGridViewSelectionConstrained(Me.dgv_daily_values, -150, 150, -100, 100)
        If rows_shifted > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        Me.dgv_daily_values.SelectAll()
    End Sub


    Private Sub frmTMN2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim source_dt As DataTable
        Dim sql As String
        Dim dr As DataRow
        Dim year As Short
        Dim month As Short
        Dim day As Short
        Dim value As Single
        Dim daily_values(,,) As Single
        Dim selected_year As Int16
        Dim selected_month As Int16
        Dim n As Int16


        'Change the mouse cursor to a wait cursor while this form is loading.
        Me.Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        'Set a variable to indicate if the dgv is ready to handle cell change events.
        dgv_ready = False
        dirty_flag = False

        'Set up the labels which give information about what the form does.
        Label1.Text = "Historical daily minimum temperature for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)
        Label2.Text = "Values are historical daily minimum temperature in deg F.  -999 represents missing data." + vbCrLf + _
            "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. Changes that are not committed are not saved and are lost when the form closes. Pressing ""Esc"" before committing reverts the cell to its original value."

        'Read the Daily Minimum Temperature data into the source dataset for the selected station in the selected tmn file.
        LoadTMNFileIntoSourceDataset(tmnfile)

        'Set up a datatable to store the selected period of record in a manner that we can easily load to screen with the Datagridview.
        source_dt = StateCUSourceDataSet.Tables("stations_daily_tmn")
        dt = New DataTable
        With dt
            'Add the required columns
            With .Columns
                ' Column order here fixes the positions used elsewhere: year is 0, month is 1, day
                ' n is n + 1, and average is 33. update_totals, CellChanged, CellValidating and
                ' save all index by these numbers.
                .Add("year", GetType(Int16))
                .Add("month", GetType(Int16))
                For day = 1 To 31
                    .Add("day" & day.ToString, GetType(Single))
                Next
                .Add("average", GetType(Single))
            End With
            Dim srb As Short
            Dim crb As Short
            Dim trb As Short
            ' Every slot starts as MISSING, so days absent from the file show as missing. That
            ' includes days 29 to 31 of short months.
            ReDim daily_values(tmnmaxyr - tmnminyr, 11, 30)
            For srb = 0 To tmnmaxyr - tmnminyr
                For crb = 0 To 11
                    For trb = 0 To 30
                        daily_values(srb, crb, trb) = MISSING
                    Next
                Next
            Next

            'Pull out data for the selected station.  Select all the records for the selected station from the source dataset.
            sql = ""
            ' Single quotes are doubled so a station id containing a quote does not break the
            ' Select filter expression.
            sql = "id = '" & Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text), "'", "''") & "'"
            Dim r As DataRow
            For Each r In source_dt.Select(sql)
                year = r.Item(1)
                month = r.Item(2)
                day = r.Item(3)
                value = r.Item(4)
                ' Indexed as (year - tmnminyr, month - 1, day - 1). A record with a year outside
                ' tmnminyr to tmnmaxyr, a month outside 1 to 12 or a day outside 1 to 31 would
                ' fall outside the array.
                daily_values(year - tmnminyr, month - 1, day - 1) = value
            Next

            'now we have a 3-d array of data.  Dump it into the datagridview datatable.  Need to make an entry for every year
            '  for every month (with year, month information filled) even if there is no data for that year.month
            For selected_year = tmnminyr To tmnmaxyr
                For selected_month = 1 To 12
                    dr = .NewRow
                    dr("year") = selected_year
                    dr("month") = selected_month
                    For n = 1 To 31
                        dr("day" & n.ToString) = daily_values(selected_year - tmnminyr, selected_month - 1, n - 1)
                    Next
                    dr("average") = 0#
                    .Rows.Add(dr)
                Next
            Next

        End With

        'Set up the datagridview, specify the datatable as its datasource.
        With Me.dgv_daily_values
            .DataSource = dt
            .ColumnHeadersDefaultCellStyle.Font = New Drawing.Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Drawing.Font(FontFamily.GenericSansSerif, 8)
            .RowHeadersDefaultCellStyle.Font = New Drawing.Font(FontFamily.GenericSansSerif, 8)
            .AllowUserToOrderColumns = False
            'the three non-day columns show positions 0, 1, 33.
            ' The year,month combined don't need to be editable.
            'the day columns are done differently
            'the average column is nonedit, it is calculated.

            'the year column is column 0
            With .Columns("year")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With
            'the month column is 1
            With .Columns("month")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Month"
                .DisplayIndex = 1
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With
            'the daily columns are done individually.
            'the first day column is 2, last column is 32
            With .Columns
                Dim col As DataGridViewColumn
                Dim s As Int16
                For s = 1 To 31
                    col = .Item("day" & s.ToString)

                    col.Visible = True
                    col.ReadOnly = False
                    col.HeaderText = "Day " & s.ToString
                    col.DisplayIndex = s + 1
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                    col.DefaultCellStyle.Format = "###0.0"
                Next
            End With
            'the average column is column 33.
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

        'The datagridview is ready to be loaded with data.
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        ' Runs while dgv_ready is still False, so filling the averages does not mark the form
        ' dirty. dirty_flag is cleared again below to be sure.
        update_all_totals()
        dgv_ready = True
        dirty_flag = False
        Me.BringToFront()
        'Change the mouse cursor back to the default cursor.
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub update_all_totals()
        Dim row_index As Short
        For row_index = 0 To dgv_daily_values.Rows.Count - 1
            update_totals(row_index)
        Next
    End Sub


    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        Dim template_name, xaxis_label, yaxis_label, title As String
        ' EndEdit commits a pending cell edit first. If the cell fails CheckTemperature, nothing
        ' is charted or saved.
        If Not Me.dgv_daily_values.EndEdit() Then Exit Sub
        yaxis_label = "Temperature (deg F)"
        xaxis_label = "Date"
        title = Label1.Text
        template_name = "DailyClimateDataChart.xlt"
        CreateExcelChartFromDailyClimateDataDataGridView(Me.dgv_daily_values, template_name, xaxis_label, yaxis_label, title)
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        'This code calls a procedure to get information about the input files, assigns
        'this information to the Labels and then displays the form for the user.
        InpFile1 = tmnfile
        frmInputFileInfo.ShowDialog()

    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' EndEdit commits a pending cell edit first. If the cell fails CheckTemperature, nothing
        ' is saved.
        If Not Me.dgv_daily_values.EndEdit() Then Exit Sub
        save()
        dirty_flag = False
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If Not Me.dgv_daily_values.EndEdit() Then Exit Sub
        save_as()
    End Sub
    Private Sub save_as()
        Me.SaveFileDialog1.Filter = "Historical daily minimum temperature (*.tmn)|*.tmn|All Files (*.*)|*.*"
        Me.SaveFileDialog1.FilterIndex = 1
        Me.SaveFileDialog1.FileName = ""
        ' tmnfile is expected to name an existing path here, since its directory seeds the dialog.
        Me.SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(tmnfile).DirectoryName
        If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            tmnfile = Me.SaveFileDialog1.FileName
            save()
            dirty_flag = False
            ' After tmnfile changes, the rcu file is reloaded and rewritten so that it refers to
            ' the new tmn file name.
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated tmn file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End If
    End Sub
    Private Sub save()
        Dim dt_temp As DataTable
        Dim dr As DataRow
        Dim i, j As Short
        Dim ndr As DataRow

        dt_temp = StateCUSourceDataSet.Tables("stations_daily_tmn")
        ''blow away all the data for this station
        For Each dr In dt_temp.Select("id = '" & Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text), "'", "''") & "'")
            dr.Delete()
        Next
        For i = 0 To dt.Rows.Count - 1
            ' Columns 2 to 32 become days 1 to 31. Each grid row writes all 31 days, including
            ' MISSING placeholders for days a month lacks.
            For j = 2 To 32
                ndr = dt_temp.NewRow
                ndr("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                ndr("year") = dt.Rows(i)(0)
                ndr("month") = dt.Rows(i)(1)
                ndr("day") = j - 1
                ndr("temp") = dt.Rows(i)(j)
                dt_temp.Rows.Add(ndr)
            Next
        Next
        dt_temp = Nothing
        'The data are now entered into the source dataset.

        'copy the copied data and the original file to the target data set
        CopyTMNCopiedRecordsFromSourceToTargetDataset()
        CopyTMNFileFromSourceToTargetDataset()

        'write the data from the target data set to the appropriate data file.
        CreateTMNFileFromTargetDataset(tmnfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End Sub
    Private Sub frmTMN2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim response As DialogResult
        ' CancelEdit discards a cell edit that was not committed. This is why the label warns
        ' that uncommitted changes are lost.
        Me.dgv_daily_values.CancelEdit()
        ' Answering No still closes the form. Cancel is left as it was, so closing is never
        ' blocked here.
        If dirty_flag = True Then
            response = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = System.Windows.Forms.DialogResult.Yes Then
                save()
                dirty_flag = False
            Else
                dirty_flag = False
            End If
        End If
        'Clean up the local datatable if it gets used.
        If Not dt Is Nothing Then
            dt.Clear()
        End If
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError
        If Not e.Exception Is Nothing AndAlso e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Invalid cell entry.  Temperature must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If
    End Sub
    Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
        ' Bulk load, paste, scale and shift clear dgv_ready, so per-cell recalculation is skipped
        ' and they recompute every row once afterwards.
        If dgv_ready = True Then
            ' Writing the average into column 33 raises CellValueChanged again. Ignoring that
            ' column stops the recursion and keeps recalculation from marking the form dirty.
            Select Case e.ColumnIndex
                Case 0, 1
                    ' year or month column.  do nothing
                Case 33
                    ' average column.  do nothing
                Case Else
                    'must be dirty
                    dirty_flag = True
                    update_totals(e.RowIndex)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sets the average in column 33 from day columns 2 onward, where column n+1 holds day n, and
    ''' reads the month number from column 1. Once any counted day is MISSING, the average is
    ''' MISSING. Otherwise it is a plain mean, so a 30-day month of all 40.0
    ''' gives 1200 / 30 = 40.0. February averages days 1 to 28, and day 29 too in a leap year.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Short)
        'compute and set the total in the total column of a specific row.
        'because this function is tied to changed cells, and because the totals re-calced, this function
        ' should not change the dirty flag, only set values for the total cell.
        Dim counter As Short
        Dim sum As Single
        Dim i As Short
        Dim j As Single
        Dim is_missing As Boolean = False

        With dgv_daily_values
            sum = 0
            counter = 0
            For i = 2 To 29
                j = Single.Parse(.Item(i, row_index).Value.ToString)
                If j = MISSING Or is_missing Then
                    is_missing = True
                Else
                    sum += Single.Parse(.Item(i, row_index).Value.ToString)
                    counter += 1
                End If
            Next
            ' Columns 2 to 29 (days 1 to 28) are always counted above, so counter is at least 28
            ' here unless a day is MISSING.
            Select Case .Item(1, row_index).Value
                Case 2
                    ' february adds its day 29 (column 30) only in a leap year
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        j = Single.Parse(.Item(30, row_index).Value.ToString)
                        If j = MISSING Or is_missing Then
                            is_missing = True
                        Else
                            sum += j
                            counter += 1
                        End If
                    End If
                Case 4, 6, 9, 11
                    'only 30 days
                    For i = 30 To 31
                        j = Single.Parse(.Item(i, row_index).Value.ToString)
                        If j = MISSING Or is_missing Then
                            is_missing = True
                        Else
                            sum += Single.Parse(.Item(i, row_index).Value.ToString)
                            counter += 1
                        End If
                    Next
                Case Else
                    'all 31 days
                    For i = 30 To 32
                        j = Single.Parse(.Item(i, row_index).Value.ToString)
                        If j = MISSING Or is_missing Then
                            is_missing = True
                        Else
                            sum += Single.Parse(.Item(i, row_index).Value.ToString)
                            counter += 1
                        End If
                    Next
            End Select
            If is_missing Then
                .Item(33, row_index).Value = MISSING
            Else
                .Item(33, row_index).Value = sum / counter
            End If
        End With
    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating
        If dgv_ready = True Then
            Select Case e.ColumnIndex
                Case 0, 1
                    ' year or month column.  do nothing
                Case 33
                    ' average column.  do nothing
                Case Else
                    ' A cancelled validation keeps the user in the cell until a valid number or
                    ' the missing marker is entered, or Esc reverts it.
                    CheckTemperature(e)
            End Select
        End If
    End Sub
    Private Sub CheckTemperature(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim newFloat As Single = 0
        ' An empty cell is rejected. Missing data must be entered as the missing marker, not left
        ' blank.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a temperature value", newValue)
        ElseIf Single.TryParse(newValue.FormattedValue.ToString(), newFloat) Then
            If Not check_value(newFloat) Then
                NotifyUserAndForceRedo("Daily min temperature (deg F) must be a number between -150 and 150.", newValue)
            End If
        Else
            'the value is invalid; notify user and request a new value
            NotifyUserAndForceRedo("A temperature must be a number", newValue)
        End If
    End Sub
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            Case MISSING
                'missing is OK
                Return True
            Case -150 To 150
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        'Present the user with a message and force a redo
        MessageBox.Show(errorMessage)
        'sets Cancel=true  and forces an edit
        newValue.Cancel = True
    End Sub
End Class
