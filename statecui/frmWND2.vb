' Shows one climate station's daily wind speeds as a grid with one row per year and month, and
' lets the user edit, paste, scale or shift the values and write them back to the wind file. On
' load, the rows for the station selected in frmClimInfo_Alternative's list are read from the
' stations_daily_wnd table into an array prefilled with -999. That array is then spread into a
' local DataTable that the grid binds to. Edits pass through cell validation, set dirty_flag and
' recompute the row's average. Bulk operations clear dgv_ready so per-cell handlers stay idle,
' then recompute every average. Saving replaces the station's rows in the source table with one
' record per grid cell and rewrites the file, and Save As also repoints the RCU file at the new
' name.
Option Strict Off
Option Explicit On

Imports statecui.PublicFunctions

Friend Class frmWND2
    Inherits System.Windows.Forms.Form

    'Purpose: View or edit a historical daily wind speed data file
    ' frmWND2.frm
    ' Code modified from frmWND.frm
    ' View and edit a historical daily wind speed data file

#Region "Variables"
    Private CurrentStructureIndex As Integer
    ''' <summary>
    ''' Backing table for the grid, built in Load, read by save and emptied on close. Its column
    ''' positions (0 year, 1 month, 2 to 32 days 1 to 31, 33 average) are the indices that save,
    ''' CellChanged, update_totals and the validators rely on.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' While False, CellChanged and CellValidating do nothing. This lets loading and bulk
    ''' operations write many cells without marking each one dirty or validating it.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set by any committed day edit or any bulk operation that reports changed cells, and cleared
    ''' after a save. FormClosing checks it to decide whether to offer saving.
    ''' </summary>
    Dim dirty_flag As Boolean
#End Region

#Region "DataGridView"

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        copyToClipboard(dgv_daily_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Me.dgv_ready = 0
        ' The 0 and 2500 passed here match the non-missing range that check_value accepts for
        ' typed entries. Only a positive return is treated as a change, and only then are the flag
        ' set and all averages recomputed.
        Dim i As Integer = pasteFromClipboardCSVConstrained(dgv_daily_values, 0, 2500)
        If i > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = 1
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Me.dgv_ready = 0
        ' As with paste, dgv_ready is off during the call so CellChanged ignores the individual
        ' writes, and the averages are rebuilt once afterwards.
        Dim i As Integer = ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0, 2500, 0, 100)
        If i > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = 1
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Me.dgv_ready = 0
        ' Same pattern as scaling. The result decides whether the form becomes dirty.
        Dim i As Integer = ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0, 2500, -1000, 1000)
        If i > 0 Then
            dirty_flag = True
            update_all_totals()
        End If
        dgv_ready = 1
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_daily_values.SelectAll()
    End Sub

    Private Sub frmWND2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim dt_data As DataTable

        ' The loading form is shown and refreshed by hand because the work below runs on the UI
        ' thread and would otherwise not paint it.
        Me.Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        Me.dgv_ready = False
        dirty_flag = False

        ' Requires an item to be selected in that list. SubItems(1) of the selection is also the
        ' station id used in the query below and in save.
        Label1.Text = "Historical daily avg. wind speed for station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)
        Label2.Text = "Values are historical daily avg. wind speed in miles (per day).  " & "-999 represents" & " missing data." & Chr(13) & Chr(10) & "You MUST commit changes to a cell by pressing " & Chr(34) & "Enter" & Chr(34) & " or selecting a different cell. Changes that are not committed are not saved and are lost when the form closes. Pressing " & Chr(34) & "Esc" & Chr(34) & " before committing reverts the cell to its original value."

        ' After this call the code reads the station records from the stations_daily_wnd table of
        ' the source dataset.
        LoadWNDFileIntoSourceDataset(wndfile)
        dt_data = StateCUSourceDataSet.Tables("stations_daily_wnd")
        dt = New DataTable

        Dim i, j, k As Short
        Dim row, newrow As DataRow

        '` set up the datatable for the grid
        With dt
            With .Columns
                .Add("year", GetType(System.Int16))
                .Add("month", GetType(System.Int16))
                For i = 1 To 31
                    .Add("day" & i.ToString, GetType(System.Single))
                Next
                .Add("average", GetType(System.Single))
            End With
        End With

        ' Indexed by year offset, month minus one and day minus one. For wndminyr 1950 and
        ' wndmaxyr 1952 it holds 3 × 12 × 31 values. Prefilling with -999 makes any day without a
        ' record show as missing, including days a month does not have, such as February 30.
        Dim day_data(wndmaxyr - wndminyr, 11, 30) As Single
        For i = 0 To wndmaxyr - wndminyr
            For j = 0 To 11
                For k = 0 To 30
                    day_data(i, j, k) = -999
                Next k
            Next j
        Next i

        Dim search_criteria As String = ""
        ' Single quotes in the id are doubled so DataTable.Select parses it as one string literal.
        ' For example, an id A'B becomes id = 'A''B'.
        search_criteria = "id = '" & Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text), "'", "''") & "'"
        For Each row In dt_data.Select(search_criteria)
            Dim tmp_yr, tmp_mo, tmp_day As Short
            Dim tmp_windspd As Single
            ' Source columns are read by position: 1 year, 2 month, 3 day, 4 wind speed. A year
            ' outside wndminyr to wndmaxyr, or a month or day out of range, falls outside the
            ' array.
            tmp_yr = CShort(row(1))
            tmp_mo = CShort(row(2))
            tmp_day = CShort(row(3))
            tmp_windspd = CSng(row(4))
            day_data(tmp_yr - wndminyr, tmp_mo - 1, tmp_day - 1) = tmp_windspd
        Next row

        ' Rows are added year by year and then month by month, giving 12 rows per year. save walks
        ' dt in this same order.
        For j = wndminyr To wndmaxyr
            For i = 1 To 12
                '   create new row
                newrow = dt.NewRow()
                '   set year and month in new row
                newrow("year") = j
                newrow("month") = i
                For k = 1 To 31
                    newrow("day" & k.ToString) = day_data(j - wndminyr, i - 1, k - 1)
                Next
                ' Placeholder only. update_all_totals fills the real averages at the end of Load.
                newrow("average") = 0.0
                '   Add new row to table
                dt.Rows.Add(newrow)
            Next i
        Next j

        '` now connect the grid to the datatable
        With dgv_daily_values
            ' Binding creates grid columns from dt in the same order, so grid column indices equal
            ' dt column indices.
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
            For i = 1 To 31
                With .Columns("day" & i.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .HeaderText = "Day " + i.ToString
                    ' Day n is shown at position n + 1, after year and month, leaving position 33
                    ' for the average.
                    .DisplayIndex = i + 1
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    ' Display format only. The stored Single keeps full precision and is what save
                    ' writes.
                    .DefaultCellStyle.Format = "###0.0"
                End With
            Next i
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
        ' Runs while dgv_ready is still False. dirty_flag is cleared again afterwards so the
        ' computed averages do not count as user changes.
        update_all_totals()
        dgv_ready = True
        dirty_flag = False
        Me.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub update_all_totals()
        Dim j As Short
        For j = 0 To dgv_daily_values.Rows.Count - 1
            update_totals(j)
        Next j
    End Sub

    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        Dim chart_title, chart_xaxis, chart_yaxis As String
        chart_yaxis = "Wind Speed (miles per day)"
        chart_xaxis = "Date"
        chart_title = Label1.Text
        ' graph every column except year and month
        CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, "DailyClimateDataChart.xlt", chart_xaxis, chart_yaxis, chart_title)
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' InpFile1 is set to the current wind file before the info dialog opens.
        InpFile1 = wndfile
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
        '   Opens SAVE dialog, builds new record arrays, saves new WND data file
        '   saves a new wnd file and updates the rcu file to reference the new wnd file
        Dim fileinf As System.IO.FileInfo
        With SaveFileDialog1
            .Filter = "Historical daily wind speed (*.wnd)|*.wnd|All Files (*.*)|*.*"
            .FilterIndex = 1
            .FileName = ""
            ' The dialog starts in the directory of the file currently being edited.
            fileinf = My.Computer.FileSystem.GetFileInfo(wndfile)
            .InitialDirectory = fileinf.DirectoryName
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' wndfile is replaced before save() so the data goes to the new path. The RCU data
                ' is then reloaded, checked, copied and rewritten in that order so the rcufile
                ' refers to the new wind file name.
                wndfile = SaveFileDialog1.FileName
                save()
                dirty_flag = False
                LoadRCUDataIntoSourceDataSet()
                CheckRCUDataInSourceDataSet()
                CopyRCUCopiedRecordsFromSourceToTargetDataset()
                CopyRCUFileFromSourceToTargetDataset()
                CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated wnd file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
            End If
        End With
    End Sub

    Private Sub save()
        Dim dt_wnd As System.Data.DataTable
        dt_wnd = StateCUSourceDataSet.Tables("stations_daily_wnd")
        Dim row As DataRow
        Dim i, j As Short
        ' All existing records for this station are deleted first, so the rows added below replace
        ' them rather than duplicate them.
        For Each row In dt_wnd.Select("id = '" & Replace(Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text), "'", "''") & "'")
            row.Delete()
        Next row

        Dim dr As DataRow
        With dt_wnd
            For i = 0 To dt.Rows.Count - 1
                ' Columns 2 to 32 hold days 1 to 31, so the day number is j - 1. Every month
                ' writes 31 records, including impossible days with their -999. For example, 3
                ' years gives 36 rows × 31 = 1116 records.
                For j = 2 To 32
                    dr = .NewRow
                    dr("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                    dr("year") = dt.Rows(i)(0)
                    dr("month") = dt.Rows(i)(1)
                    dr("day") = j - 1
                    dr("wind_spd") = dt.Rows(i)(j)
                    .Rows.Add(dr)
                Next
            Next
        End With
        ' Once the source table holds the new rows, they are copied to the target dataset and the
        ' file is written with a header line naming the user.
        CopyWNDCopiedRecordsFromSourceToTargetDataset()
        CopyWNDFileFromSourceToTargetDataset()
        CreateWNDFileFromTargetDataset(wndfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End Sub

    Private Sub frmWND2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Answering No discards the edits. Either way the close goes ahead.
        If (dirty_flag = True) Then
            Dim mdr As DialogResult = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If mdr = Windows.Forms.DialogResult.Yes Then
                save()
            End If
        End If
        dt.Clear()
        ' Cancel is written back with its own value, so this handler never stops the form from
        ' closing.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError
        ' Only errors raised while committing a cell produce a message. Errors with no exception,
        ' and errors in other contexts, are ignored.
        If (e.Exception Is Nothing) Then
        ElseIf (e.Context = DataGridViewDataErrorContexts.Commit) Then
            MessageBox.Show("Invalid cell entry.  Wind speed must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
        End If
    End Sub

    Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
        ' Clears any error text on the row once a cell passes validation.
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
        If Me.dgv_ready = True Then
            ' Year and month are read-only, and column 33 is written by update_totals itself.
            ' Ignoring both stops an average update from re-triggering this handler.
            Select Case e.ColumnIndex
                Case 0, 1
                Case 33
                Case Else
                    dirty_flag = 1
                    update_totals(e.RowIndex)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the average in column 33 from only the days the month has. February uses days 1
    ''' to 28 (29 in a leap year), 30-day months use 1 to 30, and the rest use 1 to 31. A single
    ''' -999 anywhere in those days makes the average -999. For example, a 30-day month with every value at 10 gives 300 /
    ''' 30 = 10.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Short)
        Dim numObs As Short
        Dim total As Single
        Dim i As Short
        With dgv_daily_values
            total = 0.0
            numObs = 0
            ' Columns 2 to 29 are days 1 to 28, which every month has, so they are always
            ' included.
            For i = 2 To 29
                Dim datavalue As Single
                datavalue = Single.Parse(.Item(i, row_index).Value.ToString)
                ' Once total becomes -999 it stays -999, so later days cannot turn a missing month
                ' back into a valid one.
                If datavalue = -999 Or total = -999 Then
                    total = -999
                Else
                    total = total + Single.Parse(.Item(i, row_index).Value.ToString)
                    numObs = numObs + 1
                End If
            Next i
            ' Check for month and do the right thing for day 30 and possibly 31
            Select Case .Item(1, row_index).Value
                Case 2
                    ' In a leap year February adds day 29, held in column 30.
                    If Date.IsLeapYear(CInt(.Item(0, row_index).Value)) Then
                        Dim datavalue As Single
                        datavalue = Single.Parse(.Item(30, row_index).Value.ToString)
                        If datavalue = -999 Or total = -999 Then
                            total = -999
                        Else
                            total = total + datavalue
                            numObs = numObs + 1
                        End If
                    End If
                Case 4, 6, 9, 11
                    ' Thirty-day months add days 29 and 30, held in columns 30 and 31.
                    For i = 30 To 31
                        Dim datavalue As Single
                        datavalue = Single.Parse(.Item(i, row_index).Value.ToString)
                        If datavalue = -999 Or total = -999 Then
                            total = -999
                        Else
                            total = total + Single.Parse(.Item(i, row_index).Value.ToString)
                            numObs = numObs + 1
                        End If
                    Next
                Case Else
                    ' Remaining months add days 29 to 31, held in columns 30 to 32.
                    For i = 30 To 32
                        Dim datavalue As Single
                        datavalue = Single.Parse(.Item(i, row_index).Value.ToString)
                        If datavalue = -999 Or total = -999 Then
                            total = -999
                        Else
                            total = total + Single.Parse(.Item(i, row_index).Value.ToString)
                            numObs = numObs + 1
                        End If
                    Next
            End Select
            If total = -999 Then
                .Item(33, row_index).Value = -999.0
            Else
                ' numObs is at least 28 here, because reaching this branch means no -999 was met.
                ' For example, January with every value 5 gives 155 / 31 = 5.
                .Item(33, row_index).Value = total / numObs
            End If
        End With
    End Sub


    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating
        If Me.dgv_ready = True Then
            Select Case e.ColumnIndex
                Case 0, 1
                Case 33
                Case Else
                    ' Only day columns are validated. Year, month and average are read-only or
                    ' computed.
                    CheckTemperature(e)
            End Select
        End If
    End Sub

    Private Sub CheckTemperature(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim tempTemperature As Single = 0

        ' A blank cell cannot be committed. Missing days must be entered as -999.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            ' Don't try to validate an empty string.
            NotifyUserAndForceRedo("Please enter a wind speed value", newValue)
            Exit Sub
        End If

        ' Text that parses as a number is then range-checked. Text that does not parse is rejected
        ' with its own message.
        If Single.TryParse(newValue.FormattedValue.ToString(), tempTemperature) Then
            If check_value(tempTemperature) Then
            Else
                ' Do not allow out of range numbers.
                NotifyUserAndForceRedo("Daily wind speed (miles per day) must be a number between 0 and 2500.", newValue)
            End If
        Else
            ' The value could not be parsed.
            NotifyUserAndForceRedo("Daily wind speed must be a number", newValue)
        End If
    End Sub

    Private Function check_value(ByVal single_value As Single) As Boolean
        '   This function tests for valid wind speed data.
        '   , -999 is missing data tag, or a positive number <= 2500.
        Select Case single_value
            Case -999
                check_value = True
            Case 0 To 2500
                check_value = True
            Case Else
                check_value = False
        End Select
    End Function

    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancelling the validation keeps the edit open in the cell until the user enters a valid
        ' value or presses Esc.
        newValue.Cancel = True
    End Sub

#End Region


End Class
