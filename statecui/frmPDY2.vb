''' <summary>
''' Edits one station's historical daily precipitation as a grid with one row per year and month, 31
''' day columns and a computed monthly total. On load it reads the pdy file into the shared source
''' dataset, copies the selected station's records into a local DataTable prefilled with -999, and
''' binds that table to the grid. Typed edits go through range validation, while pastes and bulk
''' scale or shift operations use bounded helpers; both kinds of change set dirty_flag and recompute
''' totals, and dgv_ready keeps cell events quiet during bulk changes. Saving replaces that
''' station's records in the source table, pushes them to the target dataset and writes the pdy
''' file, and Save As also rewrites the rcu file. The station is always taken from the item selected
''' in frmClimInfo_Alternative's list.
''' </summary>
Friend Class frmPDY2
	Inherits System.Windows.Forms.Form

    Dim CurrentStructureIndex As Integer
    Dim dt As DataTable 'local datatable used to populate grid
    ''' <summary>
    ''' Every bulk change clears this first and sets it again afterwards; while it is False,
    ''' CellChanged and CellValidating return without validating, marking dirty or recomputing.
    ''' </summary>
    Dim dgv_ready As Boolean 'to handle timing when form loads/refresh datagridview and row/column events cascading
    ''' <summary>
    ''' Set by cell edits and bulk operations and cleared after load and after each save;
    ''' FormClosing offers to save only when it is True.
    ''' </summary>
    Dim dirty_flag As Boolean 'to track if changes have been about on the grid
	
	Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        PublicFunctions.copyToClipboard(dgv_daily_values)
	End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Dim cc_results As Integer
        dgv_ready = False 'So datagridview cell events won't cascade while loading
        ' The 0 and 20 bounds match the range check_value accepts for a typed cell. Cell events
        ' are off during the paste, so the dirty flag and all totals are handled once here, and
        ' only when the helper returns a positive count.
        cc_results = PublicFunctions.pasteFromClipboardCSVConstrained(dgv_daily_values, 0, 20)
        If cc_results > 0 Then
            dirty_flag = True
            update_all_totals() 'recalculate all row/month totals
        End If
        dgv_ready = True 'So datagridview cell events will cascade while loading
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Dim cc_results As Integer
        dgv_ready = False 'So datagridview cell events won't cascade while loading
        ' Same pattern as paste: because dgv_ready suppresses the per-cell handler, the dirty flag
        ' and totals are updated once afterwards.
        cc_results = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0, 20, 0, 10)
        If cc_results > 0 Then
            dirty_flag = True
            update_all_totals() 'recalculate all row/month totals
        End If
        dgv_ready = True

    End Sub
    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Dim cc_results As Integer
        dgv_ready = False 'So datagridview cell events won't cascade while loading
        ' Same pattern as paste and scale, so totals are recomputed once rather than per changed
        ' cell.
        cc_results = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0, 20, -10, 10)
        If cc_results > 0 Then
            dirty_flag = True
            update_all_totals() 'recalculate all row/month totals
        End If
        dgv_ready = True

    End Sub
    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click

        ' Selects every cell, including the read-only year, month and total columns.
        dgv_daily_values.SelectAll()

    End Sub

    Private Sub frmPDY2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim r As Short
        Dim strSelect As String
        Dim SourceRecordSet As DataTable
        Dim sourcerow As DataRow
        Dim year As Short
        Dim month As Short
        Dim day As Short
        Dim precip As Single
        Dim j As Short
        Dim k As Short

        Me.Cursor = Cursors.WaitCursor

        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        ' Must be False before the table is bound, or binding and the initial total writes would
        ' fire the validation and change handlers.
        dgv_ready = False 'So datagridview cell events won't cascade while loading
        dirty_flag = False

        'Insert stationname into label1
        Label1.Text = "Historical daily precipitation for station: " & frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).Text)
        Label2.Text = "Values are historical daily precipitation in inches.  -999 represents missing data." & vbNewLine & "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. Changes that are not committed are not saved and are lost when the form closes. Pressing ""Esc"" before committing reverts the cell to its original value."

        ' Loads the whole pdy file named by pdyfile into the shared source dataset; the station
        ' filter is applied afterwards.
        LoadPDYFileIntoSourceDataset((pdyfile))
        SourceRecordSet = StateCUSourceDataSet.Tables("stations_daily_pdy")

        dt = New DataTable 'sets up local datatable to pass into grid

        With dt
            ' Column order fixes the indexes used throughout the form: 0 is year, 1 is month, 2 to
            ' 32 are days 1 to 31, and 33 is the total.
            With .Columns
                .Add("year", GetType(Int16))
                .Add("month", GetType(Int16))
                For r = 1 To 31
                    .Add("day" & r.ToString, GetType(Single))
                Next
                .Add("total", GetType(Single))
            End With

        End With

        ' Indexed as (year offset, month - 1, day - 1). Prefilling with -999 means any day with no
        ' record for this station shows as missing.
        Dim arrvalues(pdymaxyr - pdyminyr, 11, 30) As Single

        For year = 0 To pdymaxyr - pdyminyr
            For month = 0 To 11
                For day = 0 To 30
                    arrvalues(year, month, day) = -999
                Next
            Next
        Next

        'Move from source to local array for gridview

        strSelect = ""
        ' The station id comes from the second column of the selected list item, trimmed, and must
        ' match the id column exactly.
        strSelect = "id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text) & "'"

        For Each sourcerow In SourceRecordSet.Select(strSelect)
            ' Items 1 to 4 are read by position as year, month, day and precipitation. Example:
            ' with pdyminyr 1950, a record for day 5 of month 3 in 1952 lands in arrvalues(2, 2,
            ' 4).
            year = sourcerow.Item(1)
            month = sourcerow.Item(2)
            day = sourcerow.Item(3)
            precip = sourcerow.Item(4)
            arrvalues(year - pdyminyr, month - 1, day - 1) = precip
        Next

        'Now spit into a datatable

        For k = pdyminyr To pdymaxyr
            ' One row per year and month in chronological order, so ten years give 120 rows.
            For j = 1 To 12
                Dim dr As DataRow = dt.NewRow
                dr.Item("year") = k
                dr.Item("month") = j
                For r = 1 To 31
                    dr.Item("day" & r.ToString) = arrvalues(k - pdyminyr, j - 1, r - 1)
                Next
                ' Left at zero here; update_all_totals fills it after binding.
                dr.Item("total") = 0.0 'calculate after load
                dt.Rows.Add(dr)
            Next
        Next

        With dgv_daily_values
            .DataSource = dt
            'Datagridview formating & labels
            .ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8)
            .RowHeadersDefaultCellStyle.Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericSansSerif, 8)

            'Dynamically set datagridview column properties
            .AllowUserToOrderColumns = False
            With .Columns("year")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With
            'Dynamically set datagridview column properties
            With .Columns("month")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Month"
                .DisplayIndex = 1
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With
            'Set day properites
            For j = 1 To 31
                With .Columns("day" & j.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .HeaderText = "Day " & j.ToString
                    ' DisplayIndex j + 1 places each day column right after year and month, so
                    ' display order matches the data index.
                    .DisplayIndex = j + 1
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "###0.00"
                End With
            Next
            
            With .Columns("total")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Total"
                .DisplayIndex = 33
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "###0.00"
                .Frozen = False
            End With
        End With

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        ' Totals are computed while dgv_ready is still False, so the writes to column 33 neither
        ' revalidate nor mark the form dirty; dirty_flag is reset again just after.
        update_all_totals()
        dgv_ready = True

        dirty_flag = False
        Me.BringToFront()
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Recomputes column 33 for every grid row; used after load and after each bulk operation that
    ''' changed cells.
    ''' </summary>
    Private Sub update_all_totals()
        Dim r As Short
        'update row totals
        For r = 0 To dgv_daily_values.Rows.Count - 1
            update_totals(r)
        Next


    End Sub

    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        Dim Ytitle As String
        Dim Xtitle As String
        Dim charttitle As String
        Dim templatefile As String

        Ytitle = "Daily Precipitation (in)"
        Xtitle = "Date"
        ' The chart title reuses the station heading already built in Label1.
        charttitle = Label1.Text
        templatefile = "DailyClimateDataChart.xlt"

        CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, templatefile, Xtitle, Ytitle, charttitle)

    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' The shared InpFile1 is set before the modal dialog opens so the dialog describes the pdy
        ' file currently in use.
        InpFile1 = pdyfile
        frmInputFileInfo.ShowDialog()
    End Sub
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        save()
        ' Clearing the flag after saving stops FormClosing from prompting again for the same
        ' changes.
        dirty_flag = False
    End Sub
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        save_as()
    End Sub
    Private Sub save_as()


        SaveFileDialog1.Filter = "Historical daily precipitation (*.pdy)|*.pdy|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(pdyfile).DirectoryName
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The shared pdyfile now names the new path, so save writes there, and later saves and
            ' the input file info dialog use it too.
            pdyfile = SaveFileDialog1.FileName 'Change input pdy file

            save()
            dirty_flag = False

            ' The rcu file is then rebuilt through the source and target datasets and rewritten
            ' under rcufile, with a header noting the changed pdy file name.
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated pdy file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

        End If
    End Sub
    Private Sub save()

        Dim r As Short
        Dim colS As Short
        Dim StationSourceDataSet As DataTable
        Dim sourcerow As DataRow
        StationSourceDataSet = StateCUSourceDataSet.Tables("stations_daily_pdy")
        'delete the current rows
        For Each sourcerow In StationSourceDataSet.Select("id = '" & Trim((frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text)) & "'")
            sourcerow.Delete()
        Next

        For r = 0 To dt.Rows.Count - 1

            ' Columns 2 to 32 are days 1 to 31, so day = colS - 1. All 31 are written for every
            ' month, -999 values and days past the month's end included; ten years give 120 × 31 =
            ' 3720 records.
            For colS = 2 To 32
                Dim dr As DataRow = StationSourceDataSet.NewRow

                dr.Item("id") = Trim((frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text))
                dr.Item("year") = dt.Rows(r).Item(0)
                dr.Item("month") = dt.Rows(r).Item(1)
                dr.Item("day") = colS - 1
                dr.Item("precip") = dt.Rows(r).Item(colS)

                StationSourceDataSet.Rows.Add(dr)
            Next
        Next


        ' With the source table updated, the records are copied to the target dataset and the
        ' whole pdy file is written with a header naming the time and current user.
        CopyPDYCopiedRecordsFromSourceToTargetDataset()
        CopyPDYFileFromSourceToTargetDataset()
        CreatePDYFileFromTargetDataset((pdyfile), "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End Sub
    Private Sub frmPDY2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A value typed but not committed is dropped before the dirty check.
        dgv_daily_values.CancelEdit()
        ' Answering No closes without saving; the dialog offers no way to stay on the form.
        If dirty_flag Then
            Dim response As DialogResult = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = System.Windows.Forms.DialogResult.Yes Then
                save()
            End If
        End If

        'now clear the datagridview
        dt.Clear()
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        eventArgs.Cancel = Cancel
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Raised when the grid cannot convert a committed entry to the Single type of its bound
    ''' column.
    ''' </summary>
    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError
        MessageBox.Show("Invalid cell entry.  Precipitation must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
    End Sub

    Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
        ' Clears any row error text once a cell has passed validation.
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
        If dgv_ready Then 'recalc row total
            ' Only day columns count. Year and month are read-only, and column 33 is written by
            ' update_totals itself, so reacting to it would re-enter update_totals on its own
            ' write.
            Select Case e.ColumnIndex
                Case 0, 1
                Case 33
                Case Else
                    dirty_flag = True
                    update_totals(e.RowIndex)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sums into column 33 only the day columns that exist for the row's month, and any -999 among
    ''' them makes the whole total -999.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Short)
        Dim day As Short
        Dim total As Single
        Dim days As Short
        Dim x As Single
        Dim k As Short
        Dim y As Single
        Dim m As Short
        Dim z As Single

        With dgv_daily_values
            total = 0
            days = 0
            ' Columns 2 to 29 are days 1 to 28, present in every month. Once total is -999 it
            ' stays -999, because each branch tests it before adding. Example: a 30-day month of
            ' 0.10 a day totals 3.00, but a single -999 day makes it -999.
            For day = 2 To 29
                x = Single.Parse(.Item(day, row_index).Value.ToString)
                If x = -999 Or total = -999 Then
                    'No value
                    total = -999
                Else
                    total = total + (Single.Parse(.Item(day, row_index).Value.ToString))
                    days = days + 1
                End If
            Next
            ' Columns 30, 31 and 32 are days 29 to 31. Each month adds only the days it has, so
            ' values in day columns past the month's end never count.
            Select Case (.Item(1, row_index).Value)
                ' February adds its Day 29 column (column 30) only in a leap year.
                Case 2
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        y = Single.Parse(.Item(30, row_index).Value.ToString)
                        If y = -999 Or total = -999 Then
                            'No value
                            total = -999
                        Else
                            total = total + y
                            days = days + 1
                        End If
                    End If
                Case 4, 6, 9, 11 'These months have 30 days
                    For k = 30 To 31
                        y = Single.Parse(.Item(k, row_index).Value.ToString)
                        If y = -999 Or total = -999 Then
                            'No value
                            total = -999
                        Else
                            total = total + (Single.Parse(.Item(k, row_index).Value.ToString))
                            days = days + 1
                        End If
                    Next
                ' Every other month, January included, has 31 days and adds days 29 to 31.
                Case Else
                    For m = 30 To 32
                        z = Single.Parse(.Item(m, row_index).Value.ToString)
                        If z = -999 Or total = -999 Then
                            'No value
                            total = -999
                        Else
                            total = total + (Single.Parse(.Item(m, row_index).Value.ToString))
                            days = days + 1
                        End If
                    Next
            End Select

            If Not total = -999 Then
                .Item(33, row_index).Value = total
            Else
                .Item(33, row_index).Value = -999.0
            End If

        End With

    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, _
     ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating
        ' Validation runs only while dgv_ready is True. Year, month and total are skipped because
        ' users cannot edit them.
        If dgv_ready Then 'So datagridview cell events won't cascade while loading
            Select Case e.ColumnIndex
                Case 0, 1
                Case 33
                Case Else
                    CheckValue(e)
            End Select
        End If
    End Sub
    Private Sub CheckValue(ByVal newValue As DataGridViewCellValidatingEventArgs)

        Dim num As Single = 0
        ' FormattedValue is the text as entered, checked here before the grid tries to convert it
        ' to a Single.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString) Then

            NotifyUserAndForceRedo("Please enter a precipitation value", newValue)

        ElseIf Single.TryParse(newValue.FormattedValue.ToString, num) Then

            If (check_value(num) = False) Then
                NotifyUserAndForceRedo(("Daily precipitation (in) must be a number between 0 and 20."), newValue)
            End If
        Else
            NotifyUserAndForceRedo("Daily precipitation must be a number", newValue)
        End If
    End Sub
    ''' <summary>
    ''' Accepts the -999 missing marker or any value from 0 to 20 inclusive; for example, 20 passes
    ''' while 20.5 and -1 fail.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case (single_value)
            Case -999
                Return True
            Case 0 To 20 'Daily precipitation in inches  
                Return True
            Case Else
                Return False
        End Select

    End Function
    ''' <summary>
    ''' Setting Cancel keeps the cell in edit mode, so the user must correct the entry or press Esc.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        newValue.Cancel = True
    End Sub

End Class
