Option Strict Off
Option Explicit On
Friend Class frmVAP2
	Inherits System.Windows.Forms.Form

    Private CurrentStructureIndex As Integer
    Private dt As System.Data.DataTable
    Private dgv_ready As Boolean
    Private dirty_flag As Boolean

    '  Function to copy currently displayed values only to clipboard 
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mnuCopyVisible_1.Click, CopyToolStripMenuItem.Click

        PublicFunctions.copyToClipboard(dgv_daily_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click

        ' With dgv_ready False, each pasted cell skips CheckValue and the per-cell average update.
        ' All averages are recomputed once afterward.
        dgv_ready = False
        Dim number_cells_pasted As Integer
        ' The bounds 0 and 100 match the range check_value accepts for typed entries.
        number_cells_pasted = PublicFunctions.pasteFromClipboardCSVConstrained(dgv_daily_values, 0.0, 100.0)
        ' dirty_flag is set only if at least one cell changed, so a paste that changes nothing
        ' does not trigger the save prompt.
        If number_cells_pasted > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True

    End Sub

    'UPGRADE_WARNING: Event ScalemultiplyByFactorToolStripMenuItem.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click

        dgv_ready = False
        Dim number_cells_scaled As Integer
        number_cells_scaled = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0, 100, 0, 10)
        If number_cells_scaled > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True

    End Sub

    'UPGRADE_WARNING: Event ShiftaddAScalarValueToolStripMenuItem.Click may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click

        dgv_ready = False
        Dim number_cells_shifted As Integer
        number_cells_shifted = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0.0, 100.0, -100.0, 100.0)
        If number_cells_shifted > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = True
        
    End Sub
	Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click

        dgv_daily_values.SelectAll()

    End Sub

    Private Sub frmVAP2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    '  *****************************************************************
    '
    '     Load values of a vap time series into a form for display and editing
    '     4/04 -- based on frmWGN
    '     2005-04-21 - Changed to use new file format for StateCU (StateMOD, but with 30-years data)
    '                  Old format used to save memory but because of added 29 Feb. days single file is
    '                  larger than two previous files - we are saving files instead of RAM
    '

    Dim s As String
    Dim iday, iyr, i As Short
    Dim month, year_Renamed, idx As Short
    Dim Temperature As Single
    Dim im, j As Short
    Dim dr As System.Data.DataRow
    Dim loop_counter As Short
    Dim month_index As Short
    Dim day_index As Short
    Dim year_index As Short
    Dim vap(,,) As Single

    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
    LoadingData.Show()
    LoadingData.Cursor = System.Windows.Forms.Cursors.WaitCursor
    LoadingData.Refresh()

    dgv_ready = False
    dirty_flag = False

    Label1.Text = "Historical daily vapor pressure for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)
    Label2.Text = "Values are historical daily vapor pressure in millibars.  -999 represents missing data." & ControlChars.CrLf & "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. Changes that are not committed are not saved and are lost when the form closes. Pressing ""Esc"" before committing reverts the cell to its original value."

    'Reopen & initialize input file
    PublicFunctions.LoadVAPFileIntoSourceDataset(vapfile)

    'Get vap data with filter
    Dim dtvap As System.Data.DataTable = StateCUSourceDataSet.Tables("stations_daily_vap")

    '  Set up a DataTable for display, with "year" and "month" columns, followed by "day1" through "day31"
    '    and an "average" column
    '  Initialize array of data values to missing (-999)
    dt = New System.Data.DataTable

    ' Every index-based access below depends on this column order: year is column 0, month 1, day
    ' N is column N+1, and average is 33. update_totals and save() read by these positions.
    With dt
        With .Columns
            .Add("year", GetType(System.Int16))
            .Add("month", GetType(System.Int16))
            For iday = 1 To 31
                .Add("day" + iday.ToString(), GetType(System.Single))
            Next iday

            .Add("average", GetType(System.Single))
        End With
    End With

    ' ReDim upper bounds are inclusive, so the array is (years) x 12 x 31. For 1950 to 1979 that
    ' is 30 x 12 x 31.
    ReDim vap(CShort(vapmaxyr - vapminyr), 11, 30)

    For iyr = 0 To vapmaxyr - vapminyr
        For im = 0 To 11
            For j = 0 To 30
                ' Any day with no record in the file stays -999 (missing), including days 29 to 31
                ' of short months.
                vap(iyr, im, j) = -999
            Next j
        Next im
    Next iyr

    s = ""
    ' Single quotes are doubled so that an id containing an apostrophe still forms a valid
    ' DataTable.Select expression.
    s = "id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text).Replace("'", "''") & "'"


    For Each dr In dtvap.Select(s)

        ' Fields are read by position: 1 year, 2 month, 3 day, 4 value. save() writes the same
        ' fields by name, so the table layout must keep that order.
        year_Renamed = dr.Item(1)
        month = dr.Item(2)
        iday = dr.Item(3)
        Temperature = dr.Item(4)


        ' Each record's year must lie within vapminyr..vapmaxyr, with month 1 to 12 and day 1 to
        ' 31. Otherwise the index is out of range. With vapminyr 1950, a record for 1952-03-15
        ' lands in vap(2, 2, 14).
        vap((year_Renamed - vapminyr), (month - 1), (iday - 1)) = Temperature
    Next


    ' A row is added for every year and month, even with no data. So row i is month (i Mod 12) + 1
    ' of year vapminyr + i \ 12, and there are 12 rows per year.
    For year_index = vapminyr To vapmaxyr
        For month_index = 1 To 12
            Dim new_row As DataRow = dt.NewRow()
            new_row("year") = year_index
            new_row("month") = month_index
            For day_index = 1 To 31
                new_row("day" + day_index.ToString()) = vap((year_index - vapminyr), month_index - 1, day_index - 1)
            Next day_index
            ' Placeholder only. update_totals reads grid cells, so the real averages can only be
            ' computed after the table is bound.
            new_row("average") = 0.0
            dt.Rows.Add(new_row)
        Next month_index
    Next year_index


    'Initialize the datagridview 
    With dgv_daily_values
        ' The grid columns are generated by binding, so Columns.Item("year") and the others exist
        ' only after this line.
        .DataSource = dt
        .ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 9)
        .DefaultCellStyle.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8)
        .RowHeadersDefaultCellStyle.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8)
        .AllowUserToOrderColumns = False

        With .Columns.Item("year")
            .Visible = True
            .ReadOnly = True
            .HeaderText = "Year"
            .DisplayIndex = 0
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Frozen = False
        End With


        With .Columns.Item("month")
            .Visible = True
            .ReadOnly = True
            .HeaderText = "Month"
            .DisplayIndex = 1
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .Frozen = False
        End With

        For day_index = 1 To 31
            With .Columns.Item("day" + day_index.ToString())
                .Visible = True
                .ReadOnly = False
                .HeaderText = "Day " + day_index.ToString()
                .DisplayIndex = day_index + 1
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "###0.0"
            End With
        Next

        With .Columns.Item("average")
            .Visible = True
            .ReadOnly = True
            .HeaderText = "Average"
            .DisplayIndex = 33
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Format = "###0.0"
            .Frozen = False
        End With
        
	End With
    'reset cursor and close because otherwise it can overlay window
    LoadingData.Cursor = System.Windows.Forms.Cursors.Default
    LoadingData.Close()

    'Set up the average column
    update_all_totals()

    'Assign the dgv to ready state
    dgv_ready = True
    ' The averages written during load are not user edits, so the form starts out clean.
    dirty_flag = False

    Me.Focus()

    Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub update_all_totals()
        'Update the total column
        Dim row_ctr As Short
        ' Runs update_totals once per row, which is 12 rows per year in the range.
        For row_ctr = CShort(0) To CShort(dgv_daily_values.Rows.Count - 1)
            update_totals(row_ctr)
        Next row_ctr

    End Sub
	Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
		Dim this_title, y_axis, y_axis_format, x_axis As String

        y_axis = "Vapor Pressure (millibars)"
        x_axis = "Date"
        this_title = Label1.Text
        y_axis_format = "DailyClimateDataChart.xlt"

        ExcelCharting.CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, y_axis_format, x_axis, y_axis, this_title)
    End Sub


    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click

        InpFile1 = vapfile 'always display current file
        frmInputFileInfo.ShowDialog()

    End Sub
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        save()
        dirty_flag = False
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click

        save_as()

    End Sub

    Private Sub save_as()

        SaveFileDialog1.Filter = "Historical daily vapor pressure (*.vap)|*.vap|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(vapfile).DirectoryName

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' save() always writes to vapfile, so the path must be replaced first. The new file
            ' then stays current for later saves and for the file-info dialog.
            vapfile = Me.SaveFileDialog1.FileName
            save()
            dirty_flag = False

            'Modify rcu file with new name
            PublicFunctions.LoadRCUDataIntoSourceDataSet()
            PublicFunctions.CheckRCUDataInSourceDataSet()
            PublicFunctions.CopyRCUCopiedRecordsFromSourceToTargetDataset()
            PublicFunctions.CopyRCUFileFromSourceToTargetDataset()
            PublicFunctions.CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated vap file name) by the StateCU GUI on: " & CStr(Date.Now) & " by user: " & My.User.Name)

        End If

    End Sub

    Private Sub save()

        'Get vap data with filter
        Dim dtvap As System.Data.DataTable = StateCUSourceDataSet.Tables("stations_daily_vap")
        Dim dr As System.Data.DataRow
        Dim drv As System.Data.DataRow

        'First remove the original data from the dataset.  Then add the "new" data.
        For Each dr In dtvap.Select("id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text).Replace("'", "''") & "'")
            dr.Delete()
        Next

        Dim fieldPos As Short
        Dim i As Short
        For i = 0 To CShort(dt.Rows.Count - 1)
            ' Every month writes all 31 days. For example, fieldPos 2 becomes day 1 and fieldPos
            ' 32 becomes day 31. Days past a month's end are written with whatever the grid holds,
            ' normally -999.
            For fieldPos = 2 To 32 'the first two fields in dt are year and month
                drv = dtvap.NewRow()
                ' The id is trimmed the same way as the load filter, so the rows written here are
                ' found again on the next load.
                drv.Item("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                drv.Item("year") = dt.Rows(i).Item(0)
                drv.Item("month") = dt.Rows(i).Item(1)
                drv.Item("day") = fieldPos - 1 ' the days are in fields 2-32
                drv.Item("vap_press") = dt.Rows(i).Item(fieldPos)
                dtvap.Rows.Add(drv)
            Next fieldPos
        Next i
        dtvap = Nothing

        ' The edited rows reach the file only through these three calls, in this order. The file
        ' gets a header line with the time and user.
        PublicFunctions.CopyVAPCopiedRecordsFromSourceToTargetDataset()
        PublicFunctions.CopyVAPFileFromSourceToTargetDataset()
        PublicFunctions.CreateVAPFileFromTargetDataset(vapfile, "# Modified by the StateCU GUI on: " & CStr(Date.Now) & " by user: " & My.User.Name)


    End Sub
    'UPGRADE_WARNING: Event frmVAP2.FormClosing may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Private Sub frmVAP2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If dirty_flag Then

            Dim result = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                ' user chose Yes.
                save()
            End If
        End If

        ' This must come after save(), which reads the rows from dt.
        dt.Clear()
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel

    End Sub
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

#Region "dataGridView1 Functions"
    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError

        ' I load all data from flat files into datasets and use the datasets as the backstore.  Invalid data in the
        ' flat files causes a problem because the dataset will not be lllowed to go into the invalid state.  And,
        ' hence, if the flat file has a problem, it will not load and will take an exception in the data adapter.
        ' This is unlikely to happen.  However, if the program creates a stat_wgn file with an invalid number
        ' of days in February, such a situation can occur.

        ' There are only two likely context - but trap all of them nonetheless
        If Not e.Exception Is Nothing AndAlso _
       e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Invalid cell entry.  Vapor pressure must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If

    End Sub
    Private Sub CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated

        ' Clear the row error in case the user presses ESC.  
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing

    End Sub

    Private Sub CellChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged

        'This is part of the work-around to properly validate cells and also as a way of setting up totals.

        'Only validate cells that were changed by the user.  Not every time they are changed which also occurs
        'during the load and when the format of the cell is set by the paste."
        'This validation does not need to check for no change since it is, by definition, a change
        'Better to keep this separate from frmIRWDiv because there the changes are cumulative
        '  i.e. need to keep track of the values

        Select Case e.ColumnIndex
            ' update_totals writes column 33, which fires this event again. Skipping column 33
            ' stops that from recursing or marking the form dirty.
            Case 0, 1, 33
                'Don't allow user entry into year or month columns
                'And, don't allow changes in average column
            Case Else
                ' dgv_ready is False during load and bulk edits. Those paths mark the form dirty
                ' and update the averages themselves, once, instead of per cell.
                If dgv_ready Then
                    dirty_flag = True
                    update_totals(CShort(e.RowIndex))
                End If
        End Select

    End Sub
    Private Sub update_totals(ByVal row_index As Short)
        ' Add function to display totals in final column and row
        ' if a single data cell is missing the value is treated as missing
        ' if a full year is missing, the average is computed from the known values to account
        '     for the number of days

        Dim n As Short
        Dim Sum As Single
        Dim i As Short
        Dim single_value As Single
        Dim j As Short
        Dim extended_value As Single
        Dim k As Short
        Dim leap_day_value As Single

        With dgv_daily_values
            'Compute the sum of the individual values in their row
            Sum = 0.0
            n = 0
            ' Columns 2 to 29 are days 1 to 28, which every month counts. The Select below adds
            ' any further days by month.
            For i = CShort(2) To CShort(29)
                single_value = Single.Parse(.Item(i, row_index).Value.ToString)
                ' Once a missing value is seen, Sum stays -999 for the rest of the row. A single
                ' -999 anywhere in the counted days makes the average -999.
                If single_value = -999 Or Sum = -999 Then
                    Sum = -999
                Else
                    Sum = Sum + Single.Parse(.Item(i, row_index).Value.ToString)
                    n = CShort(n + 1)
                End If
            Next i
            'Determine the number of days based upon month
            '  for the months with 31 days all days are included in the sum
            Select Case .Item(1, row_index).Value

                ' February adds its day 29 (column 30) only in a leap year, so n is 28 or 29 here.
                Case 2
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        extended_value = Single.Parse(.Item(30, row_index).Value.ToString)
                        If extended_value = -999 Or Sum = -999 Then
                            Sum = -999
                        Else
                            Sum = Sum + extended_value
                            n = CShort(n + 1)
                        End If
                    End If
                Case 4, 6, 9, 11
                    ' Columns 30 and 31 are days 29 and 30, giving n = 30 for these months.
                    For j = CShort(30) To CShort(31)
                        extended_value = Single.Parse(.Item(j, row_index).Value.ToString)
                        If extended_value = -999 Or Sum = -999 Then
                            Sum = -999
                        Else
                            Sum = Sum + Single.Parse(.Item(j, row_index).Value.ToString)
                            n = CShort(n + 1)
                        End If
                    Next j
                Case Else
                    ' Columns 30 to 32 are days 29 to 31, giving n = 31.
                    For k = CShort(30) To CShort(32)
                        leap_day_value = Single.Parse(.Item(k, row_index).Value.ToString)
                        If leap_day_value = -999 Or Sum = -999 Then
                            Sum = -999
                        Else
                            Sum = Sum + Single.Parse(.Item(k, row_index).Value.ToString)
                            n = CShort(n + 1)
                        End If
                    Next k
            End Select

            'Compute the average.  Must divide by n to take into account missing values

            If Sum = -999 Then
                .Item(33, row_index).Value = -999.0
            Else
                ' Only reached when nothing was missing, so n is 28 to 31 and never zero. For
                ' example, 30 April values summing to 300 give 10.0.
                .Item(33, row_index).Value = Sum / n
            End If
        End With
    End Sub
    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating
        'This is part of the work-around to properly validate cells and also as a way of setting up totals.

        '  http://msdn.microsoft.com/en-us/library/system.windows.forms.datagridviewcell.cellvalidating.aspx

        ' validate only on cell value changes that are not triggered by program and check for changes
        '  necessary at least when values can be directly edited, for example only check for
        '  the day cells and not for other cells.

        'Don't allow the user to edit the year or month figure - but enforce no change

        Select Case e.ColumnIndex
            ' The year, month and average columns are skipped. Only day cells are range-checked,
            ' and only when dgv_ready is True.
            Case 0, 1, 33
                'Don't allow user entry into year or month column
                'And, don't allow changes in average column
            Case Else
                If dgv_ready Then
                    CheckValue(e)
                End If
        End Select


    End Sub

    Private Sub CheckValue(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        Dim single_value As Single = 0.0F

        ' Not OK when string is empty
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            ' A cleared cell is rejected. A missing day has to be entered as -999.
            NotifyUserAndForceRedo("Please enter a vapor pressure value", newValue)
        ElseIf Single.TryParse(newValue.FormattedValue.ToString(), single_value) Then
            If Not check_value(single_value) Then
                NotifyUserAndForceRedo("Daily vapor pressure (millibars) must be a number between 0 and 100.", newValue)
            End If
        Else
            NotifyUserAndForceRedo("Daily vapor pressure must be a number", newValue)
        End If

    End Sub

    Private Function check_value(ByVal single_value As Single) As Boolean

        'Check if value for the cell here is a number between zero and 100.

        check_value = True
        With single_value
            Select Case single_value
                ' -999 is accepted as the missing-data marker, even though it lies outside 0 to
                ' 100.
                Case Is = -999
                    check_value = True
                ' The range is inclusive at both ends.
                Case 0 To 100
                    check_value = True
                Case Else
                    check_value = False
            End Select

        End With

    End Function

    ''' <summary>
    ''' Setting Cancel keeps the cell in edit mode. The user must then enter a valid value or press
    ''' Esc to revert.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)

        MessageBox.Show(errorMessage)
        ' Cancel the change input into a cell.
        newValue.Cancel = True
    End Sub
#End Region

 End Class
