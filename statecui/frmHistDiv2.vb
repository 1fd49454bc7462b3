''' <summary>
''' Shows one structure's historical monthly surface-water diversions or pumping volumes, as chosen
''' by presw, in an editable year-by-month grid, and writes edits back to the DDH or PVH file. On
''' load the form reads the file into StateCUSourceDataSet and selects this structure's records. It
''' requires exactly twelve records per year over the file's year range and pivots them into the
''' local table dt, with one row per year, twelve month columns and a total. Cell edits are checked
''' by CellValidating and CheckDiversion against check_value, highlighted by grid_color and summed
''' by update_totals; dgv_ready turns these handlers off during loading and bulk operations, and
''' dirty_flag tracks unsaved changes. Save replaces the structure's rows in the source table with
''' the grid contents and rewrites the file, Save As also points the response file at the new name,
''' and closing with unsaved edits offers to save.
''' </summary>
Friend Class frmHistDiv2
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Index into StrID of the structure on display. Load sets it from selid2 when iclim is 0 and
	''' from selid otherwise, and save uses it again to find and replace the same structure's
	''' records.
	''' </summary>
	Dim CurrentStructureIndex As Integer
	''' <summary>
	''' Local pivot table bound to the grid: column 0 is "year", columns 1 to 12 are the months and
	''' the last column is "total". save and update_totals read it by position, so this column order
	''' must not change.
	''' </summary>
	Dim dt As DataTable
	
	''' <summary>
	''' Stays False while the form loads and while a paste, scale or shift runs, so CellChanged and
	''' CellValidating skip per-cell checks and total updates; it is set True once the grid is
	''' consistent.
	''' </summary>
	Dim dgv_ready As Boolean
	''' <summary>
	''' Marks unsaved changes for the prompt in FormClosing. It is set by edits and bulk operations
	''' and cleared after a save or on every failed-load path. It is assigned both Booleans and 0/1,
	''' which VB converts.
	''' </summary>
	Dim dirty_flag As Boolean
	
    Private Sub CopyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        ' Copies from the grid through PublicFunctions; both the main menu item and the
        ' context-menu item use this handler.
        PublicFunctions.copyToClipboard(dgv_monthly_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click

        ' Turns off the per-cell handlers so the CellValueChanged event raised for each pasted
        ' cell does not validate, recolour and re-total the whole grid every time; totals are
        ' recomputed once below.
        dgv_ready = False
        ' The 0 and 100000 arguments match the range that check_value accepts for monthly values.
        Dim paste_count As Integer = PublicFunctions.pasteFromClipboardCSVConstrained(dgv_monthly_values, 0, 100000)

        ' Only a positive count from the helper marks the form dirty and refreshes the totals
        ' column; a paste that changed nothing leaves dirty_flag as it was.
        If paste_count > 0 Then
            dirty_flag = 1
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click

        ' Same pattern as paste: handlers off, one bulk change through PublicFunctions, then one
        ' totals pass. The range arguments are 0 to 100000 for values and 0 to 100 for the factor.
        dgv_ready = False
        Dim selected_count As Integer = dgv_monthly_values.SelectedCells.Count
        Dim transform_count = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_monthly_values, 0, 100000, 0, 100)

        If transform_count > 0 Then
            dirty_flag = 1
            update_totals()

        End If
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        'Shift selected values.
        dgv_ready = False
        Dim selected_count As Integer = dgv_monthly_values.SelectedCells.Count
        ' The shift amount may be from -100000 to 100000, while the values are kept in the 0 to
        ' 100000 range that check_value uses.
        Dim transform_count = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_monthly_values, 0, 100000, -100000, 100000)


        If transform_count > 0 Then
            dirty_flag = 1
            update_totals()

        End If
        dgv_ready = True
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        ' Selects every cell, including year and total, so a following copy takes the whole table.
        dgv_monthly_values.SelectAll()
    End Sub

    ''' <summary>
    ''' Runs in order: show LoadingData, set the labels, pick the structure, load the file, check
    ''' the record count, build dt, bind and format the grid, fill totals, and colour invalid cells.
    ''' Each failure path clears dirty_flag and closes the form, so FormClosing does not offer to
    ''' save empty data; it also leaves LoadingData open for FormClosing to close.
    ''' </summary>
    Private Sub frmHistDiv2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Dim dr() As DataRow
		Dim dt_temp As DataTable
		Dim where_clause As String
		Dim iyr2, iyr, imo As Short
		Dim min_year, max_year As Short
		Dim dr_orig As DataRow
		Dim irow As Short
		Dim adr() As DataRow
		Dim where_clause_id As String
		Dim imain As Short
		Dim iadmin As Short
		Dim nrec As Integer
		Dim year_total As Single
		
        Me.Cursor = Cursors.WaitCursor
		
        LoadingData.Show()
		LoadingData.Cursor = System.Windows.Forms.Cursors.WaitCursor
        LoadingData.Refresh()

        ' Set flags.
        dgv_ready = False
        dirty_flag = False

        ' Set labels based on type of data.
        Select Case presw
            ' presw 1 means diversions and presw 2 means pumping. The rest of the method treats
            ' any value other than 2 as diversions, but only 1 and 2 set these labels.
            Case 1
                Label1.Text = "Historical Surface Water Diversions for Structure: " & Str_IDName(selid)
                Label2.Text = "Values are historical monthly diversions in AF.  -999 represents missing data."
                Me.Text = "StateCU - View/Edit Historical Diversion Data"
            Case 2
                Label1.Text = "Historical Pumping Volumes for Structure: " & Str_IDName(selid)
                Label2.Text = "Values are historical monthly pumping volumes in AF.  -999 represents missing data."
                Me.Text = "StateCU - View/Edit Historical Pumping Data"
        End Select

        ' Set current structure index.
        If iclim = 0 Then
            CurrentStructureIndex = selid2
        Else
            CurrentStructureIndex = selid
        End If

        dt = New DataTable

        ' Get data table.
        If presw = 2 Then

            ' Load historical pumping data into the source dataset as required.
            If pvhfile = "" Then
                MsgBox("Error: Historical pumping file (*.PVH) not defined in response file (*.RCU)." & "  Add an existing PVH file name to the response file.")
                ' Clearing the flag before Close means the closing handler skips its save prompt.
                dirty_flag = 0
                Me.Close()
                Exit Sub
            Else
                PublicFunctions.CompleteStateCUFileName(pvhfile)
                If My.Computer.FileSystem.FileExists(pvhfile) Then
                    If Not PublicFunctions.LoadPVHFileIntoSourceDataset((pvhfile)) Then
                        MsgBox("Error: Failed reading the historical pumping file (" & pvhfile & ").  Please check the file.")
                        dirty_flag = 0
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    MsgBox("Error: Failed reading the historical pumping file (" & pvhfile & ").  File does not exist.")
                    dirty_flag = 0
                    Me.Close()
                    Exit Sub
                End If

                ' Get data from source data set.
                dt_temp = StateCUSourceDataSet.Tables("structures_pumping")
            End If

        Else

            ' Load historical diversion data into the source dataset as required.
            If ddhfile = "" Then
                MsgBox("Error: Historical diversion file (*.DDH) not defined in response file (*.RCU)." & "  Add an existing DDH file name to the response file.")
                dirty_flag = 0
                Me.Close()
                Exit Sub
            Else
                PublicFunctions.CompleteStateCUFileName(ddhfile)
                If My.Computer.FileSystem.FileExists(ddhfile) Then
                    If Not PublicFunctions.LoadDDHFileIntoSourceDataset((ddhfile)) Then
                        MsgBox("Error: Failed reading the historical diversion file (" & ddhfile & ").  Please check the file.")
                        dirty_flag = 0
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    MsgBox("Error: Failed reading the historical diversion file (" & ddhfile & ").  File does not exist.")
                    dirty_flag = 0
                    Me.Close()
                    Exit Sub
                End If

                ' Get data from source data set.
                dt_temp = StateCUSourceDataSet.Tables("structures_diversions")

            End If

        End If


		min_year = 0
		max_year = 0
		
        ' The year range is the range of the whole file, not of this structure, so every structure
        ' must cover all of it.
        If presw = 2 Then
            min_year = pvhminyr
            max_year = pvhmaxyr
        Else
            min_year = ddhminyr
            max_year = ddhmaxyr
        End If

        ' Matches records by the trimmed structure ID; save deletes with the same filter.
        where_clause = "wdid = '" & Trim(StrID(CurrentStructureIndex)) & "'"
        dr = dt_temp.Select(where_clause)

        Select Case dr.Length

            Case Is = 0

                ' Warn the user if the data does not exist and hide the form.
                If presw = 2 Then
                    MsgBox("Error: Can not display data. This structure does not have any data in the historical pumping file (" & pvhfile & ").")
                Else
                    MsgBox("Error: Can not display data. This structure does not have any data in the historical diversion file (" & ddhfile & ").")
                End If

                dirty_flag = 0
                Me.Close()
                Exit Sub

            ' Twelve records per year over the file's range. For example, years 1950 to 2010 give
            ' 61 × 12 = 732 records; any other count is rejected.
            Case Is = ((max_year - min_year + 1) * 12)

                ' Proceed if the correct number of monthly records exists.

            Case Else

                ' Warn the user if the data is not complete and hide the form.
                If presw = 2 Then
                    MsgBox("Error: Can not display data. This structure has the wrong number of records in the historical pumping file (" & pvhfile & ").")
                Else
                    MsgBox("Error: Can not display data. This structure has the wrong number of records in the diversion pumping file (" & ddhfile & ").")
                End If

                dirty_flag = 0
                Me.Close()
                Exit Sub

        End Select

        With dt

            ' Set column names for DataTable.
            With .Columns
                ' Column order year, month1 to month12, total gives 14 columns; update_totals,
                ' grid_check, grid_color and save skip index 0 and the last index by position.
                .Add("year", GetType(Short))
                For imo = 1 To 12
                    .Add("month" & imo.ToString, GetType(Single))
                Next
                .Add("total", GetType(Single))
            End With

            ' Add the years to the table.
            For iyr = min_year To max_year

                ' Create a row for a given year.
                dr_orig = .NewRow()

                dr_orig("year") = iyr

                ' Add values.
                For imo = 1 To 12

                    where_clause = ""
                    where_clause = "wdid = '" & Trim(StrID(CurrentStructureIndex)) & "' and "
                    where_clause = where_clause & "year = " & iyr.ToString & " and "
                    where_clause = where_clause & "month = " & imo.ToString
                    adr = dt_temp.Select(where_clause)

                    ' If several records match one year and month, their values are summed into
                    ' the cell: the first record assigns the value and later ones add to it. A
                    ' month with no record stays DBNull.
                    For irow = 0 To adr.Length - 1
                        ' year_total is only a temporary for one record's value here, not a yearly
                        ' sum.
                        year_total = 0#
                        year_total = CSng(adr(irow)(3))
                        If irow = 0 Then
                            dr_orig("month" & imo.ToString) = year_total
                        Else
                            dr_orig("month" & imo.ToString) += year_total
                        End If
                    Next irow

                Next imo

                ' Placeholder only; update_totals fills the real totals after the grid is bound.
                dr_orig("total") = 0.0

                .Rows.Add(dr_orig)

            Next iyr

        End With
		
        ' Make this the source of data in the data grid.
        With dgv_monthly_values

            ' The grid generates its columns from dt, so the column names used below are dt's
            ' names.
            .DataSource = dt

            ' Set the font and format of the table.
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            ' Stops users from reordering columns, because every check and total uses column
            ' positions.
            .AllowUserToOrderColumns = False

            ' Year
            With .Columns("year")
                .Visible = True
                .ReadOnly = True
                .Width = 40
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With

            ' Set column headers.
            Dim MonthNamesC() As String = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            Dim MonthNamesNC() As String = New String() {"Oct", "Nov", "Dec", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep"}

            ' Set monthly columns.
            Dim icol As Short
            For icol = 1 To 12
                ' Format with an empty format string gives "1" to "12", which builds the names
                ' "month1" to "month12" created above.
                With .Columns("month" & Format(icol, ""))
                    .Visible = True
                    .ReadOnly = False
                    .Width = 45
                    Select Case presw
                        Case 2
                            ' The calendar-year flag of the file decides which header set is used.
                            If pvhcalyr Then
                                .HeaderText = MonthNamesC(icol - 1)
                            Else
                                .HeaderText = MonthNamesNC(icol - 1)
                            End If
                        Case Else
                            If ddhcalyr Then
                                .HeaderText = MonthNamesC(icol - 1)
                            Else
                                .HeaderText = MonthNamesNC(icol - 1)
                            End If
                    End Select
                    .DisplayIndex = icol
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    ' Displays two decimals, so 1234.5 shows as "1234.50" and -999 as "-999.00".
                    ' grid_check and grid_color parse this formatted text, which still parses back
                    ' to the same value.
                    .DefaultCellStyle.Format = "#####0.00"
                End With
            Next

            ' Total
            With .Columns("total")
                .Visible = True
                .ReadOnly = True
                .Width = 55
                .HeaderText = "Total"
                .DisplayIndex = 13
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "#####0.00"
                .Frozen = False
            End With

        End With
		
        LoadingData.Cursor = System.Windows.Forms.Cursors.Default
        LoadingData.Close()
		
		' Runs while dgv_ready is still False, so writing the total cells does not trigger
		' CellChanged logic. dirty_flag is then reset because loading is not an edit.
		update_totals()
		
        dgv_ready = True
        dirty_flag = False
		
		Me.BringToFront()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
        ' Highlights any out-of-range values that came from the file and shows Label3 if there are
        ' any.
        color_the_grid_values()
		
	End Sub
	Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
		
		Dim chart_name As String
		
		Dim chart_title As String
		Dim value_axis As String
        Dim date_axis As String

        ' EndEdit commits the current cell. It returns False when CellValidating cancels, and the
        ' action stops.
        If Not dgv_monthly_values.EndEdit() Then Exit Sub

        ' Charts only valid data; on failure the first bad cell is selected.
        If Not check_the_grid_values() Then Exit Sub

        Select Case presw
            Case 1
                value_axis = "Acre feet"
                date_axis = "Date"
            Case 2
                value_axis = "Acre feet"
                date_axis = "Date"
            Case Else
                value_axis = "Oops - this should not happen"
                date_axis = "Oops - this should not happen"
        End Select

        chart_title = Label1.Text
        chart_name = "MonthlyDiversionChart.xlt"

        Dim calendar_year As Boolean
        If presw = 2 Then
            calendar_year = pvhcalyr
        Else
            calendar_year = ddhcalyr
        End If

        ' The second argument is True for a water-year (October-first) file and False for a
        ' calendar-year file.
        If calendar_year Then
            CreateExcelChartFromMonthlyDataGridView(dgv_monthly_values, False, chart_name, date_axis, value_axis, chart_title)
        Else
            CreateExcelChartFromMonthlyDataGridView(dgv_monthly_values, True, chart_name, date_axis, value_axis, chart_title)
        End If

	End Sub
	''' <summary>
	''' Sets InpFile1 to the file being edited so frmInputFileInfo describes it; a presw other than
	''' 1 or 2 leaves InpFile1 unchanged.
	''' </summary>
	Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
		Select Case presw
			Case 1
				InpFile1 = ddhfile
			Case 2
				InpFile1 = pvhfile
		End Select
		frmInputFileInfo.ShowDialog()
	End Sub
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' Commits the cell being edited first; if CellValidating rejects it, nothing is saved.
        If Not dgv_monthly_values.EndEdit() Then Exit Sub

        If Not check_the_grid_values() Then Exit Sub
        save()
        ' Cleared only after save runs, so a later close does not prompt again.
        dirty_flag = False

	End Sub
	
    Private Sub SaveAsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click

        If Not dgv_monthly_values.EndEdit() Then Exit Sub

        If Not check_the_grid_values() Then Exit Sub
        ' Cancelling the dialog inside save_as leaves dirty_flag unchanged.
        save_as()

    End Sub

    ''' <summary>
    ''' Defaults the dialog to the current file's name and folder. On OK the global file name is
    ''' replaced before save runs, so save writes to the new path. The response file is then
    ''' reloaded and rewritten so it refers to the new name.
    ''' </summary>
    Private Sub save_as()

	    Select Case presw
	        Case 2
	            SaveFileDialog1.Filter = "Historical monthly pumping file (*.pvh)|*.pvh|All Files (*.*)|*.*"
	            SaveFileDialog1.FilterIndex = 1
                SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(pvhfile).Name
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(pvhfile).DirectoryName
	        Case Else
	            SaveFileDialog1.Filter = "Historical monthly diversion file (*.ddh)|*.ddh|All Files (*.*)|*.*"
	            SaveFileDialog1.FilterIndex = 1
                SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(ddhfile).Name
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(ddhfile).DirectoryName
	    End Select
	
	    If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
	
	        ' Set input file name.
	        Select Case presw
	            Case 2
	                pvhfile = SaveFileDialog1.FileName
	            Case Else
	                ddhfile = SaveFileDialog1.FileName
	        End Select
	
	        ' Save file.
	        save()
	        dirty_flag = False
	
	        ' These four calls run in this order before rcufile is rewritten with a header line
	        ' that records the change, the time and the user.
	        PublicFunctions.LoadRCUDataIntoSourceDataSet() ' RCU data are required.
	        PublicFunctions.CheckRCUDataInSourceDataSet()
	        PublicFunctions.CopyRCUCopiedRecordsFromSourceToTargetDataset()
	        PublicFunctions.CopyRCUFileFromSourceToTargetDataset()
	        Select Case presw
	            Case 2
                    PublicFunctions.CreateRCUFileFromTargetDataset(rcufile, _
                                                                   "# Modified (updated PVH file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
	            Case Else
                    PublicFunctions.CreateRCUFileFromTargetDataset(rcufile, _
                                                                   "# Modified (updated DDH file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
	        End Select
	
	    End If
	
	End Sub
	
    ''' <summary>
    ''' Removes every source row for this structure, then appends one row per year and month from
    ''' dt, copies the data to the target dataset and writes the whole file. The structure keeps its
    ''' 12-per-year record count, which the next load requires.
    ''' </summary>
    Private Sub save()

        Dim dr As DataRow
        Dim dt_temp As DataTable
        Dim irow, imo As Integer

        Select Case presw
            Case 2
                dt_temp = StateCUSourceDataSet.Tables("structures_pumping")
            Case Else
                dt_temp = StateCUSourceDataSet.Tables("structures_diversions")
        End Select

        ' Delete records for current structure.
        With dt_temp

            Me.Cursor = Cursors.WaitCursor

            SavingData.Show()
            SavingData.Cursor = System.Windows.Forms.Cursors.WaitCursor
            SavingData.Refresh()

            ' Select returns an array, so deleting rows inside this loop does not disturb the
            ' enumeration.
            For Each dr In .Select("wdid = '" & Trim(StrID(CurrentStructureIndex)) & "'")
                dr.Delete()
            Next dr

            ' Add records for current structure.
            For row_index As Integer = 0 To dt.Rows.Count - 1
                ' With 14 columns this runs 1 to 12, skipping the year at 0 and the total at the
                ' end; month_index becomes the month number stored.
                For month_index As Integer = 1 To dt.Columns.Count - 2
                    dr = dt_temp.NewRow
                    dr.Item(0) = Trim(StrID(CurrentStructureIndex))
                    ' The year is read through its text form, e.g. Short 1975 becomes "1975",
                    ' which parses to 1975.
                    dr.Item(1) = Integer.Parse(dt.Rows(row_index).Item(0).ToString)
                    dr.Item(2) = month_index
                    ' Each value is copied unchanged, so -999 missing markers are written back as
                    ' -999.
                    dr.Item(3) = dt.Rows(row_index).Item(month_index)
                    .Rows.Add(dr)
                Next month_index
            Next row_index

        End With


        ' Copies the data to the target dataset and writes the file with a comment header giving
        ' the time and the user.
        Select Case presw
            Case 2
                PublicFunctions.CopyPVHCopiedRecordsFromSourceToTargetDataset()
                PublicFunctions.CopyPVHFileFromSourceToTargetDataset()
                PublicFunctions.CreatePVHFileFromTargetDataset(pvhfile, _
                    "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
            Case Else
                PublicFunctions.CopyDDHCopiedRecordsFromSourceToTargetDataset()
                PublicFunctions.CopyDDHFileFromSourceToTargetDataset()
                PublicFunctions.CreateDDHFileFromTargetDataset(ddhfile, _
                    "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End Select

        SavingData.Cursor = System.Windows.Forms.Cursors.Default
        SavingData.Close()

        Me.Cursor = Cursors.Default


    End Sub
	
    Private Sub frmHistDiv2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Drops any uncommitted cell edit, so an invalid entry still in progress cannot block
        ' closing or reach the saved data.
        dgv_monthly_values.CancelEdit()

        ' If the user answers Yes but the grid holds invalid values, closing is cancelled and the
        ' bad cell is selected; answering No closes without saving.
        If dirty_flag Then
            Dim result As DialogResult = MessageBox.Show("Some values have been changed." _
                & "  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo _
                , MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If result = Windows.Forms.DialogResult.Yes Then
                If check_the_grid_values() Then
                    save()
                Else
                    eventArgs.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        If dt IsNot Nothing Then
            ' Empties the bound table's rows when the form closes.
            dt.Clear()
        End If


        LoadingData.Cursor = System.Windows.Forms.Cursors.Default
        ' Closes the loading window in case Load exited early on an error and left it open.
        LoadingData.Close()

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        eventArgs.Cancel = Cancel

    End Sub
	
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Raised when typed text cannot be committed to the Single column of dt, for example letters
    ''' that got past validation.
    ''' </summary>
    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) _
      Handles dgv_monthly_values.DataError
        If e.Exception IsNot Nothing AndAlso e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Invalid cell entry.  Monthly value must be a number between 0 and 100,000 or -999." _
                & "  Please enter a number or press 'Esc' to undo cell edits." _
                )
        End If

    End Sub
    Private Sub CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
  Handles dgv_monthly_values.CellValidated

        ' Clears any row error text once a cell passes validation.
        Me.dgv_monthly_values.Rows(e.RowIndex).ErrorText = Nothing

    End Sub
    ''' <summary>
    ''' Reacts only to month columns (indexes 1 to Count-2) while dgv_ready is True. The whole grid
    ''' is recoloured; totals are recomputed only when every month cell is valid, because
    ''' update_totals parses every cell. The edited cell then gets the grid's default style applied
    ''' on top.
    ''' </summary>
    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
      Handles dgv_monthly_values.CellValueChanged

        Dim dgv_index As Integer
        Dim row_index As Integer
        Dim col_index As Integer
        Dim year_total As Single
        Dim single_value As Single

        ' Make sure this is a valid value to store.
        If dgv_ready Then
            If e.ColumnIndex > 0 And e.ColumnIndex < Me.dgv_monthly_values.ColumnCount - 1 Then
                If Me.color_the_grid_values Then
                    dirty_flag = 1
                    update_totals()
                    dgv_monthly_values(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_monthly_values.DefaultCellStyle)
                Else
                    dirty_flag = 1
                    dgv_monthly_values(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_monthly_values.DefaultCellStyle)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Works on grid cells rather than dt. For each row it adds month columns 1 to Count-2 and
    ''' writes the sum into the last column. Any -999 makes the total -999, and it stays there: 10,
    ''' -999, 5 gives 10, then -999, then -999.
    ''' </summary>
    Private Sub update_totals()

        Dim row_index As Short
        Dim col_index As Short
        Dim year_total As Single
        Dim single_value As Single
        'Since the events triggered when editing grid values is causing respons
        'problem, work with the grid view itself instead of the data table:
        With dgv_monthly_values
            ' Processes every grid row; the result for each row goes into the read-only total
            ' column, which code can still write.
            For row_index = 0 To .Rows.Count - 1
                year_total = 0
                'leave column for total year values out of total to avoid double counting.
                For col_index = 1 To .Columns.Count - 2
                    single_value = Single.Parse(.Item(col_index, row_index).Value.ToString)
                    'Handle nodata values.
                    If single_value = -999.0 Or year_total = -999.0 Then
                        year_total = -999
                    Else
                        year_total = year_total + Single.Parse(.Item(col_index, row_index).Value.ToString)
                    End If
                Next
                .Item(.Columns.Count - 1, row_index).Value = year_total
            Next
        End With

    End Sub

    ''' <summary>
    ''' Only month columns are checked, and only when dgv_ready is True, so year and total cells and
    ''' bulk operations are not checked here.
    ''' </summary>
    Private Sub dataGridView1_CellValidating(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_monthly_values.CellValidating


        ' Make sure this is a valid value to store.
        If dgv_ready Then
            Select Case e.ColumnIndex
                Case 0

                Case dgv_monthly_values.Columns.Count - 1

                Case Else
                    CheckDiversion(e)
            End Select
        End If


    End Sub

    ''' <summary>
    ''' Wraps grid_color and shows Label3 when any month cell is invalid.
    ''' </summary>
    Private Function color_the_grid_values() As Boolean
        If grid_color(dgv_monthly_values) Then
            Label3.Visible = False
            color_the_grid_values = True
        Else
            Label3.Visible = True
            color_the_grid_values = False
        End If
    End Function

    ''' <summary>
    ''' Colouring marks all bad cells. When it reports a problem, grid_check finds the first one in
    ''' row order, and that cell is focused and selected so the user can fix it. Returns True only
    ''' when no bad cell is found.
    ''' </summary>
    Private Function check_the_grid_values() As Boolean
        If grid_color(dgv_monthly_values) Then
            Label3.Visible = False
            check_the_grid_values = True
        Else
            Dim offending_cell As DataGridViewCell = grid_check(dgv_monthly_values)
            If offending_cell Is Nothing Then
                Label3.Visible = False
                check_the_grid_values = True
            Else
                Label3.Visible = True
                MsgBox("Please enter a valid diversion value for the selected cell.")
                With dgv_monthly_values
                    .Focus()
                    .CurrentCell = offending_cell 'The cell
                End With
                check_the_grid_values = False
            End If
        End If
    End Function


    ''' <summary>
    ''' Scans row by row, left to right, over month columns only, and returns the first cell that is
    ''' blank, not numeric, or outside the check_value range; returns Nothing when every cell
    ''' passes.
    ''' </summary>
    Private Function grid_check(ByRef dgv As DataGridView) As DataGridViewCell
        Dim parsed_value As Single
        Dim offending_cell As DataGridViewCell = Nothing

        For control_row As Short = 0 To dgv.Rows.Count - 1
            For control_col As Short = 0 To dgv.Columns.Count - 1
                With dgv(control_col, control_row)
                    Select Case .ColumnIndex
                        Case 0
                            'Ignore year column.
                        Case dgv.Columns.Count - 1
                            'Ignore total column.
                        Case Else
                            Dim cell_value As String = Trim(.FormattedValue.ToString)
                            If cell_value = "" Then
                                offending_cell = dgv(control_col, control_row)
                                grid_check = offending_cell
                                Exit Function
                            End If


                            If Single.TryParse(cell_value, parsed_value) Then
                                Dim dataOK As Boolean = check_value(parsed_value)
                                If dataOK = False Then
                                    offending_cell = dgv(control_col, control_row)
                                    grid_check = offending_cell
                                    Exit Function
                                End If
                            Else
                                offending_cell = dgv(control_col, control_row)
                                grid_check = offending_cell
                                Exit Function
                            End If


                    End Select
                End With
            Next control_col
        Next control_row
        grid_check = offending_cell
    End Function
    ''' <summary>
    ''' Accepts -999 and any value from 0 to 100000 inclusive. grid_check, grid_color and
    ''' CheckDiversion all use it.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        'Function used by both grid_check and grid_color procedures.
        Select Case single_value
            'Handle nodata value.
            Case -999
                check_value = True
            ' The range is inclusive and fractional: 99999.5 and 100000 pass, while -1, -998 and
            ' 100000.5 fail.
            Case 0 To 100000
                check_value = True
            Case Else
                check_value = False
        End Select
    End Function

    ''' <summary>
    ''' Unlike grid_check, this does not stop at the first bad cell. It paints every month cell,
    ''' valid ones black and invalid ones red on pale goldenrod, and returns False if any cell
    ''' fails.
    ''' </summary>
    Private Function grid_color(ByRef dgv As DataGridView) As Boolean
        Dim parsed_value As Single

        grid_color = True

        'Always use dgv.DefaultCellStyle and not dgv.Rows(x).DefaultStyle for consistent color settings for all rows.
        Dim ok_style As New DataGridViewCellStyle
        ' Both styles start from the grid default so fonts and number format stay the same; only
        ' the colours differ.
        ok_style = dgv.DefaultCellStyle.Clone
        ok_style.ForeColor = Color.Black

        'Create style for invalid data.
        Dim invalid_style As New DataGridViewCellStyle
        invalid_style = dgv.DefaultCellStyle.Clone
        invalid_style.ForeColor = Color.Red
        invalid_style.BackColor = Color.PaleGoldenrod
        invalid_style.SelectionForeColor = Color.Red

        For control_row As Short = 0 To dgv.Rows.Count - 1
            For control_col As Short = 0 To dgv.Columns.Count - 1
                With dgv(control_col, control_row)
                    Select Case .ColumnIndex
                        Case 0
                            'Ignore year column.
                        Case dgv.Columns.Count - 1
                            'Ignore total column.
                        Case Else
                            Dim cell_value As String = Trim(.FormattedValue.ToString)
                            If cell_value = "" Then
                                .Style.ApplyStyle(invalid_style)
                                grid_color = False
                            ElseIf Single.TryParse(cell_value, parsed_value) Then 'This should succeed.
                                Dim dataOK As Boolean = check_value(parsed_value)
                                If dataOK Then
                                    .Style.ApplyStyle(ok_style)
                                Else
                                    .Style.ApplyStyle(invalid_style)
                                    grid_color = False
                                End If
                            Else
                                .Style.ApplyStyle(invalid_style)
                                grid_color = False
                            End If
                    End Select
                End With
            Next control_col
        Next control_row
    End Function
    ''' <summary>
    ''' Checks the edited text before it is committed: empty, non-numeric and out-of-range entries
    ''' each show their own message and cancel the edit.
    ''' </summary>
    Private Sub CheckDiversion(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        ' Confirm that the cell is not empty.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a monthly value", newValue)
        Else
            Dim single_value As Single
            If Single.TryParse(newValue.FormattedValue.ToString(), single_value) Then
                Dim dataOK As Boolean = check_value(single_value)
                If dataOK = False Then
                    NotifyUserAndForceRedo("The monthly value must be a number between 0 and 100,000", newValue)
                End If
            Else
                NotifyUserAndForceRedo("A monthly value must be a number", newValue)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Setting Cancel to True keeps the cell in edit mode with the rejected text, so the user must
    ''' correct it or press Esc.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        ' Notify the user.
        MessageBox.Show(errorMessage)

        ' Cancel the change.
        newValue.Cancel = True
    End Sub


End Class
