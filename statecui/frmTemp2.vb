' Shows one station's historical monthly mean temperatures as a year-by-month grid and lets the
' user edit, paste, scale, shift, chart and save them. On load, the temperature file is read into
' StateCUSourceDataSet and a local DataTable is built with one row per year, twelve month columns
' and an average column; that table is bound to the grid. Edits and bulk operations mark the form
' dirty and recompute row averages. Validation and cell colouring flag month cells that are empty,
' non-numeric or outside -50 to 150, with -999 accepted as missing. Saving replaces this station's
' source records with the grid rows and rewrites the temperature file, and Save As also rewrites
' the rcu file. dgv_ready is held False while the grid is filled or bulk-edited, so the change and
' validation handlers do nothing during that time.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System

Friend Class frmTemp2
    Inherits System.Windows.Forms.Form
    Dim CurrentStructureIndex As Integer
    ''' <summary>
    ''' Grid's bound table: column 0 is the year, columns 1 to 12 are months and the last column is
    ''' the average. save() reads it back by these positions.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' Checked by CellChanged and the CellValidating handler. While False, per-cell edits are
    ''' neither validated nor counted as user changes.
    ''' </summary>
    Dim dgv_ready As Boolean 
    ''' <summary>
    ''' Set by cell edits and by successful paste, scale or shift. Cleared after load and after a
    ''' save. FormClosing uses it to decide whether to offer saving.
    ''' </summary>
    Dim dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        copyToClipboard(dgv_monthly_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        ' Do some error checking   
        dgv_ready = False
        ' The -50 and 150 bounds are the same range check_value accepts. Only a positive result
        ' marks the form dirty and recomputes the averages.
        Dim PasteResult As Integer = pasteFromClipboardCSVConstrained(dgv_monthly_values, -50, 150)
        If (PasteResult > 0) Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        dgv_ready = False
        Dim numselectedcells As Integer = dgv_monthly_values.SelectedCells.Count()
        ' The first pair of bounds is the temperature range used everywhere else on this form. The
        ' second pair is passed through as given.
        Dim PasteResult As Integer = ScaleDataGridViewSelectionConstrained(dgv_monthly_values, -50, 150, -10, 10)
        If (PasteResult > 0) Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        dgv_ready = False
        Dim numselectedcells As Integer = dgv_monthly_values.SelectedCells.Count()
        ' Uses the same temperature bounds as paste and scale. The form is marked dirty only when
        ' the call returns a positive count.
        Dim PasteResult As Integer = ShiftDataGridViewSelectionConstrained(dgv_monthly_values, -50, 150, -100, 100)
        If (PasteResult > 0) Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_monthly_values.SelectAll()
    End Sub

    Private Sub frmTemp2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        Dim trow As DataRow
        Dim mincol, maxcol As Short
        Dim i, j As Short
        Dim cyear, cmonth As Short
        Dim record_selection As String
        Dim selected_records() As DataRow

        ' The loading form stays up while the table is built and is closed once the grid is
        ' configured.
        Call LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        dgv_ready = False
        dirty_flag = False

        ' The station id used for filtering and saving throughout this form is SubItems(1) of the
        ' first selected item in frmClimInfo_Alternative's list.
        Label1.Text = "Historical Monthly Avg Temperature for Station: " & frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).Text)
        Label2.Text = "Values are average monthly temperature in deg F.  -999 represents missing data." 

        ' tmpminyr, tmpmaxyr and tmpcalyr are read after this call to size the table and choose
        ' the month headers.
        LoadTMPFileIntoSourceDataset(tmpfile)

        With StateCUSourceDataSet.Tables("stations_meantemp")
            'set up a new table to store the clipped and combined records
            dt = New DataTable

            'set up the table to hold the data
            With dt.Columns
                ' Month columns are named month1 to month12 and sit at indices 1 to 12. The
                ' handlers skip index 0 and the last index because of this layout.
                .Add("year", GetType(Int16))
                For i = 1 To 12
                    .Add("month" & i.ToString, GetType(Single))
                Next i
                .Add("average", GetType(Single))
            End With

            ' Each year in the range gets a row, even with no records. Its month cells then stay
            ' DBNull, which update_totals treats as missing (-999).
            For cyear = tmpminyr To tmpmaxyr
                trow = dt.NewRow
                trow("year") = cyear
                For cmonth = 1 To 12
                    record_selection = ""
                    ' Single quotes in the id are doubled for DataTable.Select syntax. For
                    ' example, A'B becomes id = 'A''B'.
                    record_selection = "id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text).Replace("'", "''") & "' and "
                    record_selection = record_selection & "year = " & cyear & " and "
                    record_selection = record_selection & "month = " & cmonth

                    selected_records = .Select(record_selection)

                    ' When several records match the same id, year and month, the first value is
                    ' assigned and the rest are added to it, so the cell holds their sum.
                    For i = 0 To selected_records.Length - 1
                        If i = 0 Then
                            trow("month" & cmonth.ToString) = selected_records(i).Item("meantemp")
                        Else
                            trow("month" & cmonth.ToString) += (selected_records(i).Item("meantemp"))
                        End If
                    Next i
                Next cmonth

                ' Placeholder only. update_totals writes the real average after binding.
                trow("average") = 0R
                dt.Rows.Add(trow)
            Next cyear

        End With


        With dgv_monthly_values
            .DataSource = dt
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
            .AllowUserToOrderColumns = False

            With .Columns("year")
                .Visible = True
                .ReadOnly = True
                .Width = 40
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With

            Dim month_name_list_single_year As String() = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            ' When tmpcalyr is False, month1 is headed Oct, so a column's number is its position
            ' in the split year and not a calendar month. save() writes that same number back.
            Dim month_name_list_split_year As String() = New String() {"Oct", "Nov", "Dec", "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep"}
            For i = 1 To 12
                With .Columns("month" & i.ToString)
                    .Visible = True
                    .ReadOnly = False
                    .Width = 50
                    If tmpcalyr Then
                        .HeaderText = month_name_list_single_year(i - 1)
                    Else
                        .HeaderText = month_name_list_split_year(i - 1)
                    End If
                    .DisplayIndex = i
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    ' grid_check and grid_color read FormattedValue, so they see this two-decimal
                    ' text. For example, 72.456 is checked as "72.46".
                    .DefaultCellStyle.Format = "##0.00"
                End With
            Next

            With .Columns("average")
                .Visible = True
                .ReadOnly = True
                .Width = 50
                .HeaderText = "Avg"
                .DisplayIndex = 13
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "##0.00"
                .Frozen = False
            End With

            ' Starts with the first month cell of the first row selected.
            .Item(1, 0).Selected = True
        End With

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        ' Computes averages for the loaded data. dirty_flag is then cleared again so filling the
        ' average cells is not counted as a user change.
        update_totals()
        dgv_ready = True
        dirty_flag = False

        Me.BringToFront()
        Me.Cursor = Cursors.Default
        ' Colours cells from the file that fail check_value and shows Label3 if there are any.
        color_the_grid_values()
    End Sub

    Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        ' EndEdit commits the cell being edited and runs CellValidating. A rejected value stops
        ' the graph here.
        If dgv_monthly_values.EndEdit() = False Then Exit Sub
        ' Charting is refused while any month cell is empty, non-numeric or out of range. In that
        ' case the first bad cell is focused.
        If check_the_grid_values() = False Then Exit Sub

        Dim ValueCol As String = "Temperature (deg F)"
        Dim DateCol As String = "Date"
        Dim ChartTitle As String = Label1.Text
        Dim ChartTemplateName As String = "MonthlyClimChart.xlt"

        ' The Boolean passed to the chart routine is True for the split-year (Oct to Sep) layout
        ' and False for calendar years.
        If tmpcalyr Then
            CreateExcelChartFromMonthlyDataGridView(dgv_monthly_values, False, ChartTemplateName, DateCol, ValueCol, ChartTitle)
        Else
            CreateExcelChartFromMonthlyDataGridView(dgv_monthly_values, True, ChartTemplateName, DateCol, ValueCol, ChartTitle)
        End If

    End Sub

    Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = tmpfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        
        ' Commits the open edit first, so a value still being typed is included in the check and
        ' in the save.
        If dgv_monthly_values.EndEdit() = False Then Exit Sub
        If check_the_grid_values() = False Then Exit Sub

        save()
        dirty_flag = False
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If dgv_monthly_values.EndEdit() = False Then Exit Sub
        If check_the_grid_values() = False Then Exit Sub

        save_as()
    End Sub

    Private Sub save_as()
        SaveFileDialog1.Filter = "Historical mean monthly temperature (*.tmp)|*.tmp|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        ' The dialog starts at the current temperature file's name and folder.
        SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(tmpfile).Name
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(tmpfile).DirectoryName

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' tmpfile is changed before save(), so the data is written to the newly chosen path.
            tmpfile = SaveFileDialog1.FileName
            save()
            dirty_flag = False

            'save the rcu file to ensure that it points to the proper tmp file
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            ' The header line records the time and the current user name.
            CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated TMP file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        End If
    End Sub

    Private Sub save()
        Dim drow As DataRow
        Dim j, k As Integer
        
        With StateCUSourceDataSet.Tables("stations_meantemp")

            'delete all records for this station_id from the source dataset
            For Each drow In .Select("id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text).Replace("'", "''") & "'")
                drow.Delete()
            Next

            'now add all of the records from the grid to the source dataset
            For j = 0 To dt.Rows.Count - 1
                ' With 14 columns, k runs from 1 to 12, so the year and average columns are not
                ' saved. For example, the 1990 row's column 3 becomes month 3 of 1990.
                For k = 1 To dt.Columns.Count - 2
                    drow = .NewRow
                    drow("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems.Item(0).SubItems(1).Text)
                    drow("year") = Integer.Parse(dt.Rows(j).Item(0).ToString)
                    drow("month") = k
                    ' Values are copied unchanged, so -999 is saved as the missing marker.
                    drow("meantemp") = dt.Rows(j).Item(k)
                    .Rows.Add(drow)
                Next k
            Next j
        End With

        CopyTMPCopiedRecordsFromSourceToTargetDataset()
        CopyTMPFileFromSourceToTargetDataset()

        ' Writes the target dataset to tmpfile with a header naming the time and user.
        CreateTMPFileFromTargetDataset(tmpfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End Sub

    Private Sub frmTemp2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' CancelEdit ends the edit and keeps the cell's stored value, so an uncommitted
        ' edit is dropped before the dirty check.
        dgv_monthly_values.CancelEdit()

        ' Answering Yes saves only if every month cell passes. Otherwise closing is cancelled so
        ' the user can correct the cell that check_the_grid_values has focused. Answering No
        ' closes without saving.
        If dirty_flag = True Then
            Dim response As System.Windows.Forms.DialogResult = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If response = System.Windows.Forms.DialogResult.Yes Then
                If check_the_grid_values() Then
                    save()
                Else
                    eventArgs.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        ' Clears the bound table's rows once the form is going to close.
        If Not dt Is Nothing Then dt.Clear()

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub

    Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv_monthly_values.DataError

        ' Shows the message only for failures that happen while committing a value to the
        ' Single-typed cell.
        If (e.Exception IsNot Nothing AndAlso e.Context = DataGridViewDataErrorContexts.Commit) Then

            MessageBox.Show("Invalid cell entry.  Temperature must be a number.  Please enter a number or press 'Esc' to undo cell edits.")

        End If
    End Sub

    Private Sub CellValidated(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgv_monthly_values.CellValidated

        ' Clears any row error text once the cell has passed validation.
        dgv_monthly_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles dgv_monthly_values.CellValueChanged

        If dgv_ready Then
            Select Case e.ColumnIndex
                ' The year column is read-only. The average column is written by update_totals,
                ' and skipping it keeps those writes from coming back through this handler.
                Case 0, dgv_monthly_values.ColumnCount - 1
                    Exit Sub
                Case Else
                    ' The whole grid is recoloured on every change. Averages are recomputed only
                    ' when every month cell is valid, while the dirty flag is set either way.
                    If color_the_grid_values() Then
                        dirty_flag = True
                        update_totals()
                        ' Applies the grid's default style to the changed cell, on top of the
                        ' style grid_color just gave it.
                        dgv_monthly_values.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_monthly_values.DefaultCellStyle)
                    Else
                        dirty_flag = True
                        dgv_monthly_values.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_monthly_values.DefaultCellStyle)
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Writes each row's mean of the twelve month cells into the last column. Any month that is
    ''' missing or unparseable makes the average -999.
    ''' </summary>
    Private Sub update_totals()
        Dim i As Int16
        Dim k As Int16

        Dim avg_total As Single
        Dim value As Single

        With dgv_monthly_values
            For i = 0 To .Rows.Count - 1
                avg_total = 0
                ' Runs from 1 to Columns.Count - 2, so only months are counted. For example,
                ' eleven months of 50 and one of 62 give 612 / 12 = 51.
                For k = 1 To .Columns.Count - 2
                    ' Blank (DBNull) cells give an empty string, which fails TryParse and is
                    ' counted as -999.
                    If Not Single.TryParse(.Item(k, i).Value.ToString, value) Then value = -999
                    If value = -999 Or avg_total = -999 Then
                        avg_total = -999
                    Else
                        avg_total = avg_total + Single.Parse(.Item(k, i).Value.ToString)
                    End If
                Next k
                If avg_total = -999 Then
                    .Item(.Columns.Count - 1, i).Value = avg_total
                Else
                    ' The divisor is 12, the number of month columns.
                    .Item(.Columns.Count - 1, i).Value = avg_total / (.Columns.Count - 2)
                End If
            Next i
        End With
    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_monthly_values.CellValidating

        ' Only month cells are validated, and only after loading or bulk edits have finished.
        If dgv_ready Then
            Select Case e.ColumnIndex
                Case 0, dgv_monthly_values.Columns.Count - 1
                    Exit Sub
                Case Else
                    CheckTemperature(e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Label3 stays visible while any month cell is coloured as invalid.
    ''' </summary>
    Private Function color_the_grid_values() As Boolean
        If grid_color(dgv_monthly_values) Then
            Label3.Visible = False
            Return True
        Else
            Label3.Visible = True
            Return False
        End If
    End Function

    ''' <summary>
    ''' Colours every cell first. If any cell is bad, grid_check finds the first one in row order,
    ''' and focus moves there so the user can correct it.
    ''' </summary>
    Private Function check_the_grid_values() As Boolean
        Dim bad_cell As DataGridViewCell
        If grid_color(dgv_monthly_values) Then
            Label3.Visible = False
            Return True
        Else

            bad_cell = grid_check(dgv_monthly_values)
            If bad_cell Is Nothing Then
                Label3.Visible = False
                Return True
            Else
                Label3.Visible = True
                MsgBox("Please enter a valid temperature value for the selected cell.")
                With dgv_monthly_values
                    .Focus()
                    .CurrentCell = bad_cell
                End With
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Scans rows top to bottom and columns left to right. It returns the first month cell that is
    ''' empty, non-numeric or out of range. If none is found, the function ends without an
    ''' assignment and returns Nothing.
    ''' </summary>
    Private Function grid_check(ByRef dgv As DataGridView) As System.Windows.Forms.DataGridViewCell
        Dim i, k As Int16
        Dim value As Single
        Dim dgv_val As String
        Dim dgc As DataGridViewCell = Nothing

        Dim return_value As Boolean = False
        For i = 0 To dgv.Rows.Count - 1
            For k = 0 To dgv.Columns.Count - 1
                dgc = dgv.Item(k, i)
                Select Case dgc.ColumnIndex
                    Case 0
                        ' The year and average columns are not checked.
                        GoTo next_j
                    Case dgv.Columns.Count - 1
                        GoTo next_j
                    Case Else
                        dgv_val = Trim(dgc.FormattedValue.ToString)
                        If dgv_val = "" Then
                            grid_check = dgc
                            Exit Function
                        Else
                            If Single.TryParse(dgv_val, value) Then
                                If Not check_value(value) Then
                                    grid_check = dgc
                                    Exit Function
                                End If
                            Else
                                grid_check = dgc
                                Exit Function
                            End If
                        End If
                End Select
next_j:
            Next k
        Next i

    End Function

    ''' <summary>
    ''' Accepts -999 as missing and any value from -50 to 150 inclusive. For example, 150 passes,
    ''' while 150.5 and -60 fail.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            Case -999
                Return True
            Case -50 To 150
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Checks every month cell without stopping early, so every bad cell is marked. It returns
    ''' False if any cell is bad.
    ''' </summary>
    Private Function grid_color(ByRef dgv As DataGridView) As Boolean
        Dim value As Single
        Dim return_value As Boolean = True
        Dim i, k As Int16
        Dim dgc As DataGridViewCell
        Dim dgv_val As String

        Dim dgc_good_format As New DataGridViewCellStyle
        ' The cloned default style keeps the grid's font and format. Only the colours differ
        ' between the good and bad styles.
        dgc_good_format = dgv.DefaultCellStyle.Clone()
        dgc_good_format.ForeColor = Color.Black

        Dim dgc_bad_format As New DataGridViewCellStyle
        dgc_bad_format = dgv.DefaultCellStyle.Clone()
        dgc_bad_format.ForeColor = Color.Red
        dgc_bad_format.BackColor = Color.PaleGoldenrod
        dgc_bad_format.SelectionForeColor = Color.Red

        For i = 0 To dgv.Rows.Count - 1
            For k = 0 To dgv.Columns.Count - 1
                dgc = dgv.Item(k, i)
                Select Case dgc.ColumnIndex
                    Case 0
                        GoTo next_j
                    Case dgv.Columns.Count - 1
                        GoTo next_j
                    Case Else
                        dgv_val = Trim(dgc.FormattedValue.ToString)
                        If dgv_val = "" Then

                            dgc.Style.ApplyStyle(dgc_bad_format)
                            return_value = False

                        ElseIf Single.TryParse(dgv_val, value) Then

                            If check_value(value) Then
                                dgc.Style.ApplyStyle(dgc_good_format)
                            Else
                                dgc.Style.ApplyStyle(dgc_bad_format)
                                return_value = False
                            End If

                        Else
                            dgc.Style.ApplyStyle(dgc_bad_format)
                            return_value = False
                        End If
                End Select
next_j:
            Next k
        Next i

        Return return_value

    End Function

    ''' <summary>
    ''' Runs during CellValidating on the text as typed. This text goes through the same empty,
    ''' numeric and range checks as grid_check.
    ''' </summary>
    Private Sub CheckTemperature(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim temp_value As Single = 0
        'newValue.FormattedValue could be of type Integer or could be a string
        ' containing (integer or other) characters.
        ' We test if the string contains only numbers.
        ' If not we reject the new value
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a temperature value", newValue)

        ElseIf Single.TryParse(newValue.FormattedValue.ToString(), temp_value) Then

            If Not check_value(temp_value) Then
                NotifyUserAndForceRedo("A monthly mean temperature value must be a number between -50 and 150 (deg F)", newValue)
            End If
        Else
            NotifyUserAndForceRedo("A monthly mean temperature value must be a number", newValue)
        End If
    End Sub

    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancelling the event keeps the cell in edit mode until the user enters an accepted value
        ' or presses Esc.
        newValue.Cancel = True
    End Sub

End Class
