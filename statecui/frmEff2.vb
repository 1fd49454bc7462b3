' Shows one structure's yearly canal, flood and sprinkler efficiencies in a grid so they can be
' edited and written back to the IPY file. On load, the IPY data is read into
' StateCUSourceDataSet, and that structure's record for each year in range is copied into the
' local table dt, which is bound to dgv_data. Edits, pastes, scaling and shifting set dirty_flag,
' and dgv_ready stops the per-cell handlers from running during load and bulk changes. grid_color
' and grid_check both use check_value's 0–1 rule to mark or find bad cells, and graph, save,
' save-as and a confirmed close all validate before going on. save replaces the structure's source
' rows with dt's rows and rewrites the IPY file; save_as also rewrites the RCU file.
Imports System.Data
Imports statecui.PublicFunctions
Friend Class frmEff2
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set from selid on load; selects the structure ID used to filter source rows and to stamp the
    ''' rows that save writes back.
    ''' </summary>
    Dim CurrentStructureIndex As Integer
    ''' <summary>
    ''' Local copy of one structure's data, one row per year, bound to dgv_data; save reads its rows
    ''' back in order.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' False while the form loads or a bulk menu edit runs, so CellChanged and
    ''' dataGridView1_CellValidating return without doing anything.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set by any edit and cleared by a save; when set at closing, the user is asked whether to
    ''' save.
    ''' </summary>
    Dim dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        Call copyToClipboard(dgv_data)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        ' Pasting raises CellValueChanged once per cell, so the per-cell handler is switched off
        ' here and the dirty flag is set once from the returned count.
        dgv_ready = False
        Dim rows_pasted As Integer = pasteFromClipboardCSVConstrained(dgv_data, 0, 1)
        If rows_pasted > 0 Then dirty_flag = True
        dgv_ready = True
    End Sub


    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        dgv_ready = False
        Dim selected_cell_count As Integer = dgv_data.SelectedCells.Count
        Dim cells_scaled As Integer = ScaleDataGridViewSelectionConstrained(dgv_data, 0, 1, 0, 10)
        If cells_scaled > 0 Then dirty_flag = True
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        dgv_ready = False
        Dim selected_cell_count As Integer = dgv_data.SelectedCells.Count
        Dim cells_shifted As Integer = ShiftDataGridViewSelectionConstrained(dgv_data, 0, 1, -1, 1)
        If cells_shifted > 0 Then dirty_flag = True
        dgv_ready = True
    End Sub

	Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_data.SelectAll()
    End Sub
	
	Private Sub frmEff2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        ' Off during setup so binding and column changes do not reach CellChanged or the
        ' validation handler.
        dgv_ready = False
        dirty_flag = False

		Label1.Text = "Historical conveyance and application efficiency for structure: " & Str_IDName(selid)
		Label2.Text = "Efficiency values are expressed as fractions (0-1); missing data values are not allowed."
        CurrentStructureIndex = selid

        ' The structures_efficiency table read next is taken from StateCUSourceDataSet after this
        ' load of the current IPY file.
        LoadIPYFileIntoSourceDataset(ipyfile)

        Dim object_table As DataTable = StateCUSourceDataSet.Tables("structures_efficiency")

        dt = New DataTable()
        With dt
            With .Columns
                .Add("year", GetType(Short))
                .Add("canal_efficiency", GetType(Single))
                .Add("flood_efficiency", GetType(Single))
                .Add("sprinkler_efficiency", GetType(Single))
            End With
            ' A unique year stops duplicate year rows, and the non-null efficiency columns reject
            ' a blank commit, which surfaces through the grid's DataError event.
            .Columns("year").Unique = True
            .Columns("canal_efficiency").AllowDBNull = False
            .Columns("flood_efficiency").AllowDBNull = False
            .Columns("sprinkler_efficiency").AllowDBNull = False

            Dim rowA As DataRow
            Dim Filter As String
            Dim aRows() As DataRow
            Dim yr As Int16
            ' One row per year from ipyminyr to ipymaxyr inclusive; for example, 1950 to 1952
            ' gives three rows.
            For yr = ipyminyr To ipymaxyr
                rowA = .NewRow
                rowA("year") = yr
                Filter = ""
                ' Single quotes in the ID are doubled so the DataTable.Select literal stays
                ' intact; an ID of 12'3 gives "wdid = '12''3' and year = 1950".
                Filter = "wdid = '" & Replace(Trim(StrID(CurrentStructureIndex)), "'", "''") & "' and "
                Filter = Filter & "year = " & Trim(Format(yr))
                aRows = object_table.Select(Filter)
                ' Only the first match is used, and the source table must have a record for every
                ' year in range; with no match, aRows(0) throws IndexOutOfRangeException.
                rowA("canal_efficiency") = aRows(0)("canal_efficiency")
                rowA("flood_efficiency") = aRows(0)("flood_efficiency")
                rowA("sprinkler_efficiency") = aRows(0)("sprinkler_efficiency")
                .Rows.Add(rowA)
            Next
        End With

        With dgv_data
            ' Binding generates grid columns named after dt's columns, so the Columns("year")
            ' style lookups below find them.
            .DataSource = dt
            .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9.0!)
            .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8.0!)
            .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8.0!)
            .AllowUserToOrderColumns = False
            'Initialize the column properties
            With .Columns("year")
                .Visible = True
                .ReadOnly = True
                .Width = 50
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With
            With .Columns("canal_efficiency")
                .Visible = True
                .ReadOnly = False
                .Width = 80
                .HeaderText = "Canal Efficiency"
                .DisplayIndex = 1
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The format shows two to four decimals: 0.5 shows as 0.50 and 0.123 as 0.123.
                .DefaultCellStyle.Format = ("0.00##")
            End With

            With .Columns("flood_efficiency")
                .Visible = True
                .ReadOnly = False
                .Width = 80
                .HeaderText = "Maximum Flood Efficiency"
                .DisplayIndex = 2
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = ("0.00##")
            End With

            With .Columns("sprinkler_efficiency")
                .Visible = True
                .ReadOnly = False
                .Width = 80
                .HeaderText = "Maximum Sprinkler Efficiency"
                .DisplayIndex = 3
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = ("0.00##")
            End With

        End With

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()
        ' The flags are reset only after all setup, so the freshly loaded grid counts as unchanged
        ' and later edits are tracked.
        dgv_ready = True
        dirty_flag = False
        Me.BringToFront()
        Me.Cursor = Cursors.Default
        ' Colors any out-of-range or blank values already in the file and shows Label3 if there
        ' are any.
        color_the_grid_values()
	End Sub
	Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        intChartFlag = 7
        ' EndEdit commits or rejects the cell being edited before the grid is checked, so the
        ' chart and the save never use an uncommitted edit.
        If Not dgv_data.EndEdit() Then Exit Sub
        If Not check_the_grid_values() Then Exit Sub
        Dim ys As String = "Effiency"
        Dim Xs As String = "Year"
        Dim chart_title As String = Label1.Text
        Dim s As String = "AnnualStructureEfficiencyChart.xlt"
        Call CreateExcelChartFromAnnualStructureEfficiencyDataGridView(dgv_data, s, Xs, ys, chart_title)
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' The shared InpFile1 is set to the current IPY path before the file-information dialog
        ' opens.
        InpFile1 = ipyfile
        frmInputFileInfo.ShowDialog()
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' Same order as the graph: commit the edit, validate every cell, then write.
        If Not dgv_data.EndEdit() Then Exit Sub
        If Not check_the_grid_values() Then Exit Sub
        Call save()
        ' Cleared after writing so a later close does not prompt again.
        dirty_flag = False
    End Sub
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        If Not dgv_data.EndEdit() Then Exit Sub
        If Not check_the_grid_values() Then Exit Sub
        Call save_as()
    End Sub
    Private Sub save_as()
        With SaveFileDialog1
            .Filter = "Effic. and irrig. method (*.ipy)|*.ipy|All Files (*.*)|*.*"
            .FilterIndex = 1
            ' The dialog starts at the current IPY file's name and folder.
            .FileName = My.Computer.FileSystem.GetFileInfo(ipyfile).Name
            .InitialDirectory = My.Computer.FileSystem.GetFileInfo(ipyfile).DirectoryName
        End With
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' ipyfile is replaced before save, so save writes to the chosen path. The RCU data is
            ' then reloaded, checked, copied and rewritten so that the RCU file carries the new
            ' IPY name.
            ipyfile = SaveFileDialog1.FileName
            Call save()
            dirty_flag = False
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            Dim sComment As String = "# Modified (updated IPY file name) by the StateCU GUI on: " & System.DateTime.Now() & " by user: " & My.User.Name
            CreateRCUFileFromTargetDataset(rcufile, sComment)
        End If
    End Sub
    Private Sub save()
        Dim origDataTable As DataTable = StateCUSourceDataSet.Tables("structures_efficiency")
        Dim RowSource, RowAdd As DataRow
        ' Select returns an array, so deleting rows while looping over it is allowed. Every
        ' existing row for this structure is removed before the grid rows are added back.
        For Each RowSource In origDataTable.Select("wdid = '" & Replace(Trim(StrID(CurrentStructureIndex)), "'", "''") & "'")
            RowSource.Delete()
        Next
    	Dim cnt As Integer
        With dt
	    		' Appends one source row per dt row in grid order; year is read by column index 0,
	    		' which is dt's first column.
	    		For cnt = 0 To .Rows.Count - 1
	    			With origDataTable
	    				RowAdd = .NewRow
	    				RowAdd("wdid") = Trim(StrID(CurrentStructureIndex))
	    				RowAdd("year") = dt.Rows(cnt)(0)
	    				RowAdd("canal_efficiency") = dt.Rows(cnt)("canal_efficiency")
	    				RowAdd("flood_efficiency") = dt.Rows(cnt)("flood_efficiency")
	    				RowAdd("sprinkler_efficiency") = dt.Rows(cnt)("sprinkler_efficiency")
	    				.Rows.Add(RowAdd)
	    			End With
	    		Next
	    	End With

        ' The updated source rows are copied into the target dataset, which is then written to
        ' ipyfile with a time- and user-stamped comment line.
        CopyIPYCopiedRecordsFromSourceToTargetDataset()
        CopyIPYDataFromSourceToTargetDataset()
        Dim sComment As String = "# Modified (updated efficiency data) by the StateCU GUI on: " & System.DateTime.Now() & " by user: " & My.User.Name
        CreateIPYFileFromTargetDataset(ipyfile, sComment)

    End Sub
    	Private Sub frmEff2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Discards any cell edit still in progress, so only committed values are counted in the
        ' dirty check and the save.
        dgv_data.CancelEdit()
        'Ask user to save if the dirty flag is set.
        If dirty_flag Then
            Dim result As System.Windows.Forms.DialogResult
            result = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", _
                                     "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = System.Windows.Forms.DialogResult.Yes Then
                ' Invalid values cancel the close and leave the focus on the first bad cell.
                ' Answering No closes without saving.
                If Me.check_the_grid_values() Then
                    Call save()
                Else
                    eventArgs.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        If dt Is Nothing = False Then
            dt.Clear()
        End If
        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
	End Sub

    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) _
         Handles dgv_data.DataError
        ' Only commit failures that carry an exception show a message; other grid data errors are
        ' ignored silently.
        If Not e.Exception Is Nothing AndAlso e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Invalid cell entry.  Efficiency must be a number >= 0.00 and <=100.0.  Please enter a number or press 'Esc' to undo cell edits.")
        End If
    End Sub
    Private Sub CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles dgv_data.CellValidated
        
        dgv_data.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_data.CellValueChanged
        ' Bulk operations and loading set dgv_ready to False, so those changes are neither
        ' recolored nor marked dirty here.
        If dgv_ready = False Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                '               year column: do nothing
            Case Else
                ' Recolors every cell so Label3 matches the whole grid. Both branches then do the
                ' same work: mark the form dirty and reapply the default style to the changed
                ' cell.
                If color_the_grid_values() Then
                    dirty_flag = True
                    dgv_data(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_data.DefaultCellStyle)
                Else
                    dirty_flag = True
                    dgv_data(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_data.DefaultCellStyle)
                End If
        End Select
    End Sub
    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_data.CellValidating
        If dgv_ready = False Then Exit Sub
        Select Case e.ColumnIndex
            Case 0
                '              year column: do nothing
                Exit Sub
            Case Else
                ' CheckEfficiency can cancel the event, which keeps the user in the cell until the
                ' value is valid or the edit is undone.
                CheckEfficiency(e)
        End Select
    End Sub
    Private Function color_the_grid_values() As Boolean
	    	' Returns grid_color's result and shows Label3 when any cell fails.
	    	If Me.grid_color(dgv_data) Then
	    		Me.Label3.Visible = False
	    		Return True
	    	Else
	    		Me.Label3.Visible = True
	    		Return False
	    	End If
	End Function
    Private Function check_the_grid_values() As Boolean
		If Me.grid_color(dgv_data) Then
			Me.Label3.Visible = False
			Return True
		Else
			' Runs only when some cell failed; grid_check finds the first bad cell, and the grid's
			' current cell is moved to it.
			Dim dgv_cell As DataGridViewCell = Me.grid_check(dgv_data)
			If dgv_cell Is Nothing Then
				'grid_color should take care of the valid condition
				Me.Label3.Visible = False
				Return True
			Else
				Me.Label3.Visible = True
				MsgBox("Please enter a valid efficiency value for the selected cell.")
				With dgv_data
					.Focus()
					.CurrentCell = dgv_cell
				End With
				Return False
			End If
		End If
	End Function
	''' <summary>
	''' Scans row by row and left to right, skipping the year column, and returns the first blank,
	''' non-numeric or out-of-range cell, or Nothing. FormattedValue is parsed, so "0.50" is read as
	''' 0.5.
	''' </summary>
	Private Function grid_check(ByRef dgv As DataGridView) As DataGridViewCell
		Dim row, col As Int16
		Dim sValue As String
		Dim ssingle As Single
		Dim dgv_cell As DataGridViewCell

		For row = 0 To dgv.Rows.Count - 1
			For col = 0 To dgv.Columns.Count - 1
				dgv_cell = dgv.Item(col, row)
				Select Case dgv_cell.ColumnIndex
					Case 0
					Case Else
						sValue = Trim(dgv_cell.FormattedValue.ToString)
						If sValue = "" Then Return dgv_cell
						If Single.TryParse(sValue, ssingle) Then
							If check_value(ssingle) = False Then Return dgv_cell
						Else
							Return dgv_cell
						End If
				End Select
			Next
		Next
		Return Nothing
	End Function
	Private Function check_value(ByVal single_value As Single) As Boolean
		Select Case single_value
			' The range is inclusive: 0 and 1 pass, while 1.01 and -0.01 fail.
			Case 0 To 1
				Return True
			Case Else
				Return False
		End Select
	End Function

    ''' <summary>
    ''' Unlike grid_check, this visits every editable cell and colors each one, red on pale
    ''' goldenrod when it fails and black when it passes. It returns False if any cell fails.
    ''' </summary>
    Private Function grid_color(ByRef dgv As DataGridView) As Boolean
		'returns false if any value is not ok
		Dim row, col As Int16
		Dim sValue As String
		Dim ssingle As Single
		Dim dgv_cell As DataGridViewCell
		Dim retval As Boolean
		'set defaults for cell colors.
        retval = True
        Dim default_style As DataGridViewCellStyle = New DataGridViewCellStyle
        ' Both styles are clones of the grid's default style, so they keep its font and number
        ' format and change only the colors.
        default_style = dgv.DefaultCellStyle.Clone
        default_style.ForeColor = Color.Black
        Dim error_style As DataGridViewCellStyle = New DataGridViewCellStyle
        error_style = dgv.DefaultCellStyle.Clone
		error_style.ForeColor = Color.Red
		error_style.BackColor = Color.PaleGoldenrod
		error_style.SelectionForeColor = Color.Red
		
		For row = 0 To dgv.Rows.Count - 1
			For col = 0 To dgv.Columns.Count - 1
				dgv_cell = dgv.Item(col, row)
				Select Case dgv_cell.ColumnIndex
					Case 0
					Case Else
						sValue = Trim(dgv_cell.FormattedValue.ToString)
						' A blank value counts as an error, since missing efficiencies are not
						' allowed.
						If sValue = "" Then
							dgv_cell.Style.ApplyStyle(error_style)
							retval = False
						Else
							If Single.TryParse(sValue, ssingle) Then
								If check_value(ssingle) = True Then
									dgv_cell.Style.ApplyStyle(default_style)
								Else
									dgv_cell.Style.ApplyStyle(error_style)
									retval = False
								End If
							Else
								dgv_cell.Style.ApplyStyle(error_style)
								retval = False
							End If
						End If
				End Select
			Next
		Next
		Return retval
    End Function
    ''' <summary>
    ''' Checks the pending text before it is committed. Empty, non-numeric or outside 0–1 text is
    ''' rejected; for example, "1.2" parses but fails the range.
    ''' </summary>
    Private Sub CheckEfficiency(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim eVariable As Single = 0.0
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString) Then
            NotifyUserAndForceRedo("Please enter an efficiency value", newValue)
        ElseIf Single.TryParse(newValue.FormattedValue.ToString, eVariable) Then
            If Not check_value(eVariable) Then
                NotifyUserAndForceRedo("An efficiency must be a number between 0 and 1", newValue)
            End If
        Else
            NotifyUserAndForceRedo("An efficiency must be a number between 0 and 1", newValue)
        End If
    End Sub
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancelling the validating event keeps the cell in edit mode with the rejected text.
        newValue.Cancel = True
    End Sub
End Class
