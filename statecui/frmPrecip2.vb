' Loads the monthly precipitation of the station selected in frmClimInfo_Alternative from the
' shared source dataset into a year-by-month DataTable bound to a grid. The user can edit, paste,
' scale or shift the values, and the save paths write them back to the source dataset and the ppt
' file. The dgv_ready flag turns off the per-cell handlers during loading and bulk changes, and
' dirty_flag records unsaved edits for the closing prompt. Every value is checked by check_value,
' which accepts -999 or 0 to 200. grid_color paints each cell by that rule and grid_check finds
' the first bad cell. Saving and graphing first commit the pending edit with EndEdit and then
' validate the whole grid.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop

Friend Class frmPrecip2
	Inherits System.Windows.Forms.Form
    Dim CurrentStructureIndex As Integer
    ''' <summary>
    ''' Grid data source, one row per year. Column 0 is the year, columns 1 to 12 are the months and
    ''' the last column is the total; save and update_totals read the table by these positions.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' While False, CellChanged and CellValidating do nothing, so loading and bulk edits don't
    ''' recolour, retotal or show a message for each cell that changes.
    ''' </summary>
    Private dgv_ready As Boolean
    ''' <summary>
    ''' Set by any month-cell change, paste, scale or shift; cleared after loading and after a
    ''' successful save; checked when the form closes.
    ''' </summary>
    Private dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        PublicFunctions.copyToClipboard(Me.dgv_monthly_values)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Dim change_made As Integer
        ' Handlers are suspended during the paste, and totals are recomputed once afterwards, only
        ' when the call reports that cells changed.
        dgv_ready = False
        ' The bounds 0 and 200 match the range that check_value accepts for ordinary values.
        change_made = PublicFunctions.pasteFromClipboardCSVConstrained(Me.dgv_monthly_values, 0, 200)
        If change_made > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Dim numSelectedCells As Integer
        Dim change_made As Integer
        ' As with paste, the grid is muted while the selection is changed in bulk; the value
        ' bounds 0 and 200 are the same ones check_value uses.
        dgv_ready = False

        numSelectedCells = Me.dgv_monthly_values.SelectedCells.Count
        change_made = PublicFunctions.ScaleDataGridViewSelectionConstrained(Me.dgv_monthly_values, 0, 200, 0, 10)
        If change_made > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Dim numSelectedCells As Integer
        Dim change_made As Integer
        ' Same pattern as scaling: mute the handlers, change the selection, then mark the form
        ' dirty and retotal only if something changed.
        dgv_ready = False

        numSelectedCells = Me.dgv_monthly_values.SelectedCells.Count
        change_made = PublicFunctions.ShiftDataGridViewSelectionConstrained(Me.dgv_monthly_values, 0, 200, -100, 100)

        If change_made > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub
	
    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        Me.dgv_monthly_values.SelectAll()
    End Sub

    Private Sub frmPrecip2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim dt_source As DataTable
        Dim yr_row As DataRow
        Dim year As Short
        Dim cur_month As Short
        Dim sql_query As String
        Dim this_nodes_values() As DataRow
        Dim v_counter As Short
        Dim cur_col_index As Short
        Dim dgv_col As DataGridViewColumn

        'Load the defaults
        Me.Cursor = Cursors.WaitCursor
        ' The loading screen and wait cursor stay up while the ppt file is read and the table is
        ' built; both are reset after the grid is formatted.
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        ' Binding dt and filling totals would otherwise raise CellValueChanged and mark the
        ' freshly loaded data as edited.
        dgv_ready = False
        dirty_flag = False

        Me.Label1.Text = "Historical Monthly Precipitation for Station: " & frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).Text)
        Me.Label2.Text = "Values are historical monthly total precipitation in inches.  -999 represents missing data."

        'Load the data from the ppt file into the source dataset
        PublicFunctions.LoadPPTFileIntoSourceDataset(pptfile)

        'Load in data from source dataset into a temporary table (limited to node and years selected)
        dt_source = PublicFunctions.StateCUSourceDataSet.Tables("stations_precip")
        dt = New DataTable
        With dt
            .Columns.Add("year", GetType(Short))
            For cur_month = 1 To 12
                .Columns.Add("month" & cur_month.ToString, GetType(Single))
            Next
            .Columns.Add("total", GetType(Single))
        End With

        ' The year range is inclusive and a row is made for every year, even one with no source
        ' records; its month cells then stay DBNull, which shows blank and is flagged invalid.
        For year = pptminyr To pptmaxyr
            yr_row = dt.NewRow
            yr_row("year") = year
            'build and execute the query string.  Here I get the months for this year and node.  I will loop through the months
            For cur_month = 1 To 12
                sql_query = ""
                ' Single quotes in the station id are doubled so the DataTable.Select filter still
                ' parses; an id O'B becomes 'O''B' inside the expression.
                sql_query = "id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text).Replace("'", "''") & "' and "
                sql_query = sql_query & "year = " & year.ToString & " and "
                sql_query = sql_query & "month = " & cur_month.ToString
                this_nodes_values = dt_source.Select(sql_query)

                ' When several source rows match one id, year and month, their precip values are
                ' summed into one cell; when none match, the cell is left unset.
                For v_counter = 0 To this_nodes_values.Length - 1
                    If v_counter = 0 Then
                        yr_row("month" & cur_month.ToString) = this_nodes_values(v_counter).Item("precip")
                    Else
                        With yr_row
                            .Item("month" & cur_month.ToString) += this_nodes_values(v_counter).Item("precip")
                        End With
                    End If
                Next

            Next cur_month
            ' Placeholder only; update_totals overwrites it after the table is bound.
            yr_row("total") = 0.0
            dt.Rows.Add(yr_row)
        Next year

        'set the data source for the datagrid
        With Me.dgv_monthly_values
            .DataSource = dt

            'set the properties of the datagrid...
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
            End With

            Dim month_header1() As String = {"Jan", "Feb", "Mar", "Apr", "May", _
                "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            Dim month_header2() As String = {"Oct", "Nov", "Dec", "Jan", "Feb", _
                "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep"}

            ' Format with an empty pattern turns 1 to 12 into the text suffix of the month column
            ' names.
            For cur_col_index = 1 To 12
                dgv_col = .Columns("month" & Format(cur_col_index, ""))
                With dgv_col
                    .Visible = True
                    .ReadOnly = False
                    .Width = 50
                    ' Only the header text depends on pptcalyr. month1 always holds source month
                    ' 1, labelled Jan for calendar-year data and Oct otherwise.
                    If pptcalyr = True Then
                        dgv_col.HeaderText = month_header1(cur_col_index - 1)
                    Else
                        dgv_col.HeaderText = month_header2(cur_col_index - 1)
                    End If
                    .DisplayIndex = cur_col_index
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "##0.00"
                End With
            Next


            With .Columns("total")
                .Visible = True
                .ReadOnly = True
                .Width = 50
                .HeaderText = "Total"
                .DisplayIndex = 13
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "##0.00"
            End With
        End With

        'turn off the loading data screen
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        ' Totals are written while dgv_ready is still False, and dirty_flag is reset after, so
        ' loading never counts as a change.
        update_totals()
        dgv_ready = True
        dirty_flag = False

        Me.BringToFront()
        ' The grid is coloured next, which also shows Label3 if any loaded value is blank or out
        ' of range.
        Me.Cursor = Cursors.Default

        'color the grid values
        color_the_grid_values()


    End Sub

    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        'Display the current precipitation data in a chart
        Dim line_graph_template As String
        Dim valuelabel As String
        Dim categorylabel As String
        Dim charttitle As String

        'validate
        If Not Me.dgv_monthly_values.EndEdit() Then
            ' EndEdit fails when the cell being edited cannot be committed, for example when
            ' CheckPrecip cancelled the edit, so no chart is made from uncommitted data.
            Exit Sub
        End If

        If Not Me.check_the_grid_values Then
            Exit Sub
        End If

        'define the input parameters for the call to the ExcelChartingFunction
        valuelabel = "Monthly Total Precipitation (inches)"
        categorylabel = "Date"
        charttitle = Me.Label1.Text
        line_graph_template = "MonthlyClimChart.xlt"

        ' The second argument is False for calendar-year data and True otherwise, matching the
        ' month order used for the headers.
        If pptcalyr = True Then
            Call ExcelCharting.CreateExcelChartFromMonthlyDataGridView(Me.dgv_monthly_values, False, line_graph_template, categorylabel, valuelabel, charttitle)
        Else
            Call ExcelCharting.CreateExcelChartFromMonthlyDataGridView(Me.dgv_monthly_values, True, line_graph_template, categorylabel, valuelabel, charttitle)
        End If

    End Sub


    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' The shared InpFile1 is pointed at the current ppt file before frmInputFileInfo is shown
        ' modally.
        InpFile1 = pptfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' EndEdit commits the cell being edited. If CheckPrecip cancels that edit, nothing is
        ' saved. check_the_grid_values then blocks saving while any month cell is invalid.
        If Not Me.dgv_monthly_values.EndEdit() Then
            Exit Sub
        End If

        If Not Me.check_the_grid_values Then
            Exit Sub
        End If

        Call save()
        ' Cleared only after save returns, so a failed validation above leaves the form dirty.
        dirty_flag = False
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If Not Me.dgv_monthly_values.EndEdit() Then
            Exit Sub
        End If

        If Not Me.check_the_grid_values Then
            Exit Sub
        End If

        Call save_as()

    End Sub

    Private Sub save_as()
        Dim FileName As String
        Dim FilterString As String
        Dim FilterIndex As Integer
        Dim InitialDirectory As String

        ' The dialog starts with the name and folder of the current ppt file; on Cancel nothing is
        ' changed or written.
        FilterIndex = 1
        FilterString = "Historical monthly total precipitation(*.ppt)|*.ppt|All Files (*.*)|*.*"
        FileName = My.Computer.FileSystem.GetFileInfo(pptfile).Name
        InitialDirectory = My.Computer.FileSystem.GetFileInfo(pptfile).DirectoryName

        Me.SaveFileDialog1.Filter = FilterString
        Me.SaveFileDialog1.FilterIndex = FilterIndex
        Me.SaveFileDialog1.FileName = FileName
        Me.SaveFileDialog1.InitialDirectory = InitialDirectory
        If Me.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' pptfile is shared state and is replaced before save, so save writes to the new path.
            pptfile = SaveFileDialog1.FileName
            Call save()
            dirty_flag = False

            'update the RCU file
            Call PublicFunctions.LoadRCUDataIntoSourceDataSet()
            Call PublicFunctions.CheckRCUDataInSourceDataSet()
            Call PublicFunctions.CopyRCUCopiedRecordsFromSourceToTargetDataset()
            Call PublicFunctions.CopyRCUFileFromSourceToTargetDataset()
            Call PublicFunctions.CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated PPT file name) by the StateCU GUI on: " & Date.Now() & " by user: " & My.User.Name)
        End If
    End Sub

    Private Sub save()
        'populate the output node dataset from the datatable
        Dim dt_output As DataTable
        Dim dr As DataRow
        Dim mon_col As Integer
        Dim row_counter As Integer

        'delete the current temp dataset
        dt_output = PublicFunctions.StateCUSourceDataSet.Tables("stations_precip")
        ' Select returns an array, so deleting rows while looping over it is allowed. Every stored
        ' month for this station is removed before the grid contents replace them.
        For Each dr In dt_output.Select("id = '" & Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text).Replace("'", "''") & "'")
            dr.Delete()
        Next dr

        'populate with new data
        For row_counter = 0 To dt.Rows.Count - 1
            ' Columns 1 to Count-2 are the twelve months, skipping the year and the total; three
            ' years in the grid produce 36 new source rows.
            For mon_col = 1 To dt.Columns.Count - 2
                dr = dt_output.NewRow
                dr("id") = Trim(frmClimInfo_Alternative.ListView1.SelectedItems(0).SubItems(1).Text)
                ' The year is parsed from its text, so the Short value in dt fills the source year
                ' field as an integer.
                dr("year") = Integer.Parse(dt.Rows(row_counter)(0).ToString)
                dr("month") = mon_col
                ' The value is copied as stored, so -999 missing markers are written back
                ' unchanged.
                dr("precip") = dt.Rows(row_counter)(mon_col)
                dt_output.Rows.Add(dr)
            Next mon_col
        Next row_counter

        dt_output = Nothing

        'save the data to the ppt file
        Call PublicFunctions.CopyPPTCopiedRecordsFromSourceToTargetDataset()
        Call PublicFunctions.CopyPPTFileFromSourceToTargetDataset()
        Call PublicFunctions.CreatePPTFileFromTargetDataset(pptfile, "# Modified by the StateCU GUI on: " & Date.Now() & " by user: " & My.User.Name)

    End Sub

    Private Sub frmPrecip2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Unload the form
        Dim Cancel As Boolean
        Dim UnloadMode As System.Windows.Forms.CloseReason
        Dim ans As System.Windows.Forms.DialogResult

        ' Discarding the uncommitted cell edit means a half-typed invalid value cannot block
        ' closing or be saved.
        Call Me.dgv_monthly_values.CancelEdit()

        If dirty_flag = True Then
            ans = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", _
                                      "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                      MessageBoxDefaultButton.Button1)

            ' Answering No closes without saving. On Yes, an invalid grid cancels the close and
            ' leaves the user on the first bad cell.
            If ans = Windows.Forms.DialogResult.Yes Then
                'validate
                If Not Me.check_the_grid_values Then
                    eventArgs.Cancel = True
                    Exit Sub
                End If

                Call save()

            End If
        End If

        ' dt can be Nothing if loading failed before the table was created.
        If Not dt Is Nothing Then
            dt.Clear()
        End If

        ' The loading screen is closed here too, in case it is still open when the form goes away.
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        Cancel = eventArgs.Cancel
        UnloadMode = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub
	
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub


    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgv_monthly_values.DataError

        ' The grid raises this when text cannot be converted to the Single column type; only
        ' failures at commit get a message.
        If Not (e.Exception Is Nothing) Then
            If (e.Context = DataGridViewDataErrorContexts.Commit) Then
                MessageBox.Show("Invalid cell entry.  Precipitation must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
            End If
        End If
    End Sub

    Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_monthly_values.CellValidated
        ' Any row error text is cleared once a cell passes validation.
        Me.dgv_monthly_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    Private Sub CellChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_monthly_values.CellValueChanged
        ' Only month columns react, and only outside loading and bulk edits; changes to the year
        ' or total column are ignored.
        If Me.dgv_ready = True And e.ColumnIndex > 0 And e.ColumnIndex < Me.dgv_monthly_values.ColumnCount - 1 Then
            ' The whole grid is recoloured on every change. Totals are refreshed only when every
            ' month cell is valid; otherwise the form is marked dirty and totals keep their old
            ' values.
            If color_the_grid_values() = True Then
                'update the totals column
                dirty_flag = True
                Call update_totals()
                Me.dgv_monthly_values.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(Me.dgv_monthly_values.DefaultCellStyle)
            Else
                dirty_flag = True
                Me.dgv_monthly_values.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(Me.dgv_monthly_values.DefaultCellStyle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the total column for every row from the twelve month cells.
    ''' </summary>
    Private Sub update_totals()
        Dim row_counter As Short
        Dim row_total As Single
        Dim col_counter As Short
        Dim current_value As Single
        With Me.dgv_monthly_values
            For row_counter = 0 To .Rows.Count - 1
                row_total = 0
                For col_counter = 1 To .Columns.Count - 2
                    'first get the current value.  If any current value is -999, then the total row value will be -999 also
                    If Not Single.TryParse(.Item(col_counter, row_counter).Value.ToString, current_value) Then current_value = -999
                    If current_value = -999 Or row_total = -999 Then
                        row_total = -999
                    Else
                        row_total += Single.Parse(.Item(col_counter, row_counter).Value.ToString)
                    End If
                Next col_counter
                If row_total = -999 Then
                    .Item(.Columns.Count - 1, row_counter).Value = row_total
                Else
                    .Item(.Columns.Count - 1, row_counter).Value = row_total
                End If
            Next row_counter
        End With
    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv_monthly_values.CellValidating

        ' During loading or bulk changes no per-cell checks or message boxes run.
        If Me.dgv_ready = True Then

            'Abort validation if cell is not in the Precip colum
            If (e.ColumnIndex = 0 OrElse e.ColumnIndex = Me.dgv_monthly_values.Columns.Count - 1) Then
                Return
            End If

            Call CheckPrecip(e)
        End If

    End Sub

    Private Function color_the_grid_values() As Boolean
        ' Label3 acts as the visible warning that at least one cell is invalid.
        If Me.grid_color(Me.dgv_monthly_values) Then
            Me.Label3.Visible = False
            Return True
        Else
            Me.Label3.Visible = True
            Return False
        End If
    End Function

    Private Function check_the_grid_values() As Boolean
        Dim bad_cell As DataGridViewCell

        ' grid_color both recolours and answers validity; only when it fails is the grid scanned
        ' again for the cell to focus.
        If Me.grid_color(Me.dgv_monthly_values) Then
            Me.Label3.Visible = False
            Return True
        End If
        bad_cell = Me.grid_check(Me.dgv_monthly_values)
        If IsNothing(bad_cell) Then
            Me.Label3.Visible = False
            Return True
        End If

        Me.Label3.Visible = True
        ' The first bad cell in row-major order becomes the current cell so the user lands on it.
        Call MsgBox("Please enter a valid precipitation value for the selected cell.")
        With Me.dgv_monthly_values
            .Focus()
            .CurrentCell = bad_cell
        End With
        Return False
    End Function

    Private Function grid_check(ByRef dgv As DataGridView) As DataGridViewCell
        'returns the first invalid cell in the grid.  If no invalid cells, then method returns Nothing.
        Dim row_counter As Short
        Dim col_counter As Short
        Dim current_cell As DataGridViewCell
        Dim fv As String
        Dim single_value As Single

        ' Scans row by row, left to right, and returns at the first blank, non-numeric or
        ' out-of-range month cell. It parses the displayed text, so values pass through the ##0.00
        ' format first.
        For row_counter = 0 To dgv.Rows.Count - 1
            For col_counter = 0 To dgv.Columns.Count - 1
                current_cell = dgv.Item(col_counter, row_counter)
                With current_cell
                    Select Case .ColumnIndex
                        Case 0
                            'The first column is the years, always true.
                        Case dgv.Columns.Count - 1
                            'this is the column with the totals... if they chose to edit this cell, the value is not saved to the source dataset
                        Case Else

                            'turn it into a string
                            fv = Trim(current_cell.FormattedValue.ToString)

                            'a blank value is invalid
                            If fv = "" Then
                                Return current_cell
                            End If

                            If Single.TryParse(fv, single_value) Then
                                If Not check_value(single_value) Then
                                    Return current_cell
                                End If
                            Else
                                Return current_cell
                            End If
                    End Select
                End With
            Next col_counter
        Next row_counter
        Return Nothing
    End Function

    ''' <summary>
    ''' Accepts exactly -999 or any value from 0 to 200 inclusive: 200 passes, 200.01 and -1 fail.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        'check the current value against the constraints.
        Select Case single_value
            Case -999
                Return True
            Case 0 To 200
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Unlike grid_check, this visits every month cell and paints each one, returning False if any
    ''' cell was bad.
    ''' </summary>
    Private Function grid_color(ByRef dgv As DataGridView) As Boolean
        ' Colors the cells of the monthly precip grid with a "bad value" color (red) if the values are not valid.

        Dim grid_is_valid As Boolean
        Dim row_counter As Short
        Dim col_counter As Short
        Dim current_cell As DataGridViewCell
        Dim fv As String
        Dim OK_Style As DataGridViewCellStyle
        Dim Bad_Style As DataGridViewCellStyle
        Dim single_value As Single

        grid_is_valid = True

        ' Both styles start as clones of the grid default, so only colours differ. Bad cells get
        ' red text on pale goldenrod, and red text even when selected.
        OK_Style = New DataGridViewCellStyle
        OK_Style = dgv.DefaultCellStyle.Clone
        OK_Style.ForeColor = Color.Black

        Bad_Style = New DataGridViewCellStyle
        Bad_Style = dgv.DefaultCellStyle.Clone
        Bad_Style.ForeColor = Color.Red
        Bad_Style.BackColor = Color.PaleGoldenrod
        Bad_Style.SelectionForeColor = Color.Red

        For row_counter = 0 To dgv.Rows.Count - 1
            For col_counter = 0 To dgv.Columns.Count - 1
                current_cell = dgv.Item(col_counter, row_counter)
                With current_cell
                    Select Case .ColumnIndex
                        Case 0
                            'The first column is the years, always true.
                        Case dgv.Columns.Count - 1
                            'this is the column with the totals... if they chose to edit this cell, the value is not saved to the source dataset
                        Case Else

                            'coloring only applies to the precip values
                            'turn it into a string
                            fv = Trim(current_cell.FormattedValue.ToString)
                            'if the current value is blank, recolor.
                            If fv = "" Then
                                current_cell.Style.ApplyStyle(Bad_Style)
                                grid_is_valid = False
                            ElseIf Single.TryParse(fv, single_value) Then
                                If check_value(single_value) Then
                                    current_cell.Style.ApplyStyle(OK_Style)
                                Else
                                    current_cell.Style.ApplyStyle(Bad_Style)
                                    grid_is_valid = False
                                End If
                            Else
                                current_cell.Style.ApplyStyle(Bad_Style)
                                grid_is_valid = False

                            End If
                    End Select
                End With
            Next col_counter
        Next row_counter
        Return grid_is_valid
    End Function

    ''' <summary>
    ''' During CellValidating, FormattedValue is the text being entered, so a bad entry is caught
    ''' before it is committed. -999 also passes check_value, though the message names only 0 to
    ''' 200.
    ''' </summary>
    Private Sub CheckPrecip(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim precipValue As Single = 0
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a precipitation value", newValue)
        ElseIf Single.TryParse(newValue.FormattedValue.ToString(), precipValue) Then
            If Not check_value(precipValue) Then
                NotifyUserAndForceRedo("Monthly total precipitation must be a number between 0 and 200 (inches)", newValue)
            End If
        Else
            NotifyUserAndForceRedo("A precipitation value must be a number", newValue)
        End If
    End Sub

    ''' <summary>
    ''' Cancelling the validating event keeps the cell in edit mode; this is what makes EndEdit
    ''' return False in the save and graph paths.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Keep the user in edit mode.
        newValue.Cancel = True
    End Sub


End Class
