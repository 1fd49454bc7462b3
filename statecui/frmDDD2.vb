''' <summary>
''' Grid editor for the historical daily diversions (RCU key ddy, dddfile) of one structure at a
''' time, one row per year and month, with the monthly total in acre-feet. The same layout as
''' frmPDY2; the structure is chosen in cboStructure among those the file holds.
''' </summary>
Friend Class frmDDD2

    ''' <summary>
    ''' The structure shown in the grid; save writes the grid back under this id.
    ''' </summary>
    Dim CurrentWDID As String
    ''' <summary>
    ''' The grid is bound to this table, so save reads edited values from it by column position.
    ''' </summary>
    Dim dt As DataTable 'local datatable used to populate grid
    Dim dgv_ready As Boolean 'to handle timing when form loads/refresh datagridview and row/column events cascading
    Dim dirty_flag As Boolean 'to track if changes have been about on the grid
	
	Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        PublicFunctions.copyToClipboard(dgv_daily_values)
	End Sub
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Dim cc_results As Integer
        dgv_ready = False 'So datagridview cell events won't cascade while loading
        ' The range 0 to 9999 matches the bounds check_value enforces on typed entries.
        cc_results = PublicFunctions.pasteFromClipboardCSVConstrained(dgv_daily_values, 0, 9999)
        If cc_results > 0 Then
            dirty_flag = True
            update_all_totals() 'recalculate all row/month totals
        End If
        dgv_ready = True 'So datagridview cell events will cascade while loading
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Dim cc_results As Integer
        dgv_ready = False 'So datagridview cell events won't cascade while loading
        cc_results = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_daily_values, 0, 9999, 0, 100)
        If cc_results > 0 Then
            dirty_flag = True
            update_all_totals() 'recalculate all row/month totals
        End If
        dgv_ready = True

    End Sub
    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Dim cc_results As Integer
        dgv_ready = False 'So datagridview cell events won't cascade while loading
        cc_results = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_daily_values, 0, 9999, -9999, 9999)
        If cc_results > 0 Then
            dirty_flag = True
            update_all_totals() 'recalculate all row/month totals
        End If
        dgv_ready = True

    End Sub
    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click

        dgv_daily_values.SelectAll()

    End Sub

    Private Sub frmDDD2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim r As Short
        Dim j As Short

        Me.Cursor = Cursors.WaitCursor

        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        dgv_ready = False 'So datagridview cell events won't cascade while loading
        dirty_flag = False
        CurrentWDID = ""

        Label2.Text = "Values are historical daily diversions in cfs; the total is the monthly diversion in acre-feet.  -999 represents missing data." & vbNewLine & "You MUST commit changes to a cell by pressing ""Enter"" or selecting a different cell. Changes that are not committed are not saved and are lost when the form closes. Pressing ""Esc"" before committing reverts the cell to its original value."

        If Not LoadDDDFileIntoSourceDataset((dddfile)) Then
            MsgBox("Error: could not read the daily diversion file: " & dddfile)
        End If

        dt = New DataTable 'sets up local datatable to pass into grid

        ' Column order is year, month, day1 to day31, total, so day d is column d + 1 and the
        ' total is column 33, as in frmPDY2.
        With dt
            With .Columns
                .Add("year", GetType(Int16))
                .Add("month", GetType(Int16))
                For r = 1 To 31
                    .Add("day" & r.ToString, GetType(Single))
                Next
                .Add("total", GetType(Single))
            End With

        End With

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
                    .DisplayIndex = j + 1
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Format = "###0.00"
                End With
            Next

            With .Columns("total")
                .Visible = True
                .ReadOnly = True
                .HeaderText = "Total (af)"
                .DisplayIndex = 33
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "###0.00"
                .Frozen = False
            End With
        End With

        ' The structures of the file, in the order they first appear; selecting the first one
        ' fills the grid.
        cboStructure.Items.Clear()
        For Each idrow As DataRow In StateCUSourceDataSet.Tables("structures_daily_ddd").DefaultView.ToTable(True, "wdid").Rows
            cboStructure.Items.Add(idrow.Item("wdid").ToString)
        Next
        If cboStructure.Items.Count > 0 Then cboStructure.SelectedIndex = 0

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        Me.BringToFront()
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Fills the grid with one structure's values, asking first whether to save the edits of the
    ''' structure shown before.
    ''' </summary>
    Private Sub cboStructure_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStructure.SelectedIndexChanged
        Dim SourceRecordSet As DataTable
        Dim sourcerow As DataRow
        Dim year As Short
        Dim month As Short
        Dim day As Short
        Dim r As Short
        Dim j As Short
        Dim k As Short

        If cboStructure.Text = CurrentWDID Then Exit Sub
        If dirty_flag Then
            Dim response As DialogResult = MessageBox.Show("Some values have been changed.  Do you want to save the changes to structure " & CurrentWDID & "?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = System.Windows.Forms.DialogResult.Yes Then
                save()
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        dgv_ready = False
        CurrentWDID = cboStructure.Text
        Label1.Text = "Historical daily diversions for structure: " & CurrentWDID
        SourceRecordSet = StateCUSourceDataSet.Tables("structures_daily_ddd")

        ' One slot per year, month and day, all zero-based, pre-filled with -999 so that any day
        ' absent from the file shows as missing.
        Dim arrvalues(dddmaxyr - dddminyr, 11, 30) As Single
        For year = 0 To dddmaxyr - dddminyr
            For month = 0 To 11
                For day = 0 To 30
                    arrvalues(year, month, day) = -999
                Next
            Next
        Next

        For Each sourcerow In SourceRecordSet.Select("wdid = '" & Replace(CurrentWDID, "'", "''") & "'")
            ' Fields are read by position: 1 year, 2 month, 3 day, 4 diversion.
            arrvalues(sourcerow.Item(1) - dddminyr, sourcerow.Item(2) - 1, sourcerow.Item(3) - 1) = sourcerow.Item(4)
        Next

        dt.Rows.Clear()
        For k = dddminyr To dddmaxyr
            For j = 1 To 12
                Dim dr As DataRow = dt.NewRow
                dr.Item("year") = k
                dr.Item("month") = j
                For r = 1 To 31
                    dr.Item("day" & r.ToString) = arrvalues(k - dddminyr, j - 1, r - 1)
                Next
                dr.Item("total") = 0.0 'calculate after load
                dt.Rows.Add(dr)
            Next
        Next

        ' Filling in the totals while dgv_ready is off does not mark the form changed.
        update_all_totals()
        dgv_ready = True
        dirty_flag = False
        Me.Cursor = Cursors.Default
    End Sub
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

        Ytitle = "Daily Diversion (cfs)"
        Xtitle = "Date"
        charttitle = Label1.Text
        templatefile = "DailyClimateDataChart.xlt"

        CreateExcelChartFromDailyClimateDataDataGridView(dgv_daily_values, templatefile, Xtitle, Ytitle, charttitle)

    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' InpFile1 must be set before the dialog is shown, since it reads that value.
        InpFile1 = dddfile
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


        SaveFileDialog1.Filter = "Historical daily diversions (*.ddy)|*.ddy|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(dddfile).DirectoryName
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' dddfile is shared state, so the new name stays in effect after this form closes.
            dddfile = SaveFileDialog1.FileName 'Change input ddd file

            save()

            ' The rcu file is rebuilt after the new ddd file is written, so it names the new ddd
            ' file. scenfull is the full name of the open scenario's rcu file.
            LoadRCUDataIntoSourceDataSet()
            CheckRCUDataInSourceDataSet()
            CopyRCUCopiedRecordsFromSourceToTargetDataset()
            CopyRCUFileFromSourceToTargetDataset()
            CreateRCUFileFromTargetDataset(scenfull, "# Modified (updated ddy file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

        End If
    End Sub
    ''' <summary>
    ''' Replaces the rows of the structure shown with the grid's values and rewrites the whole file.
    ''' </summary>
    Private Sub save()

        Dim r As Short
        Dim colS As Short
        Dim StructureSourceDataSet As DataTable
        Dim sourcerow As DataRow
        If CurrentWDID = "" Then Exit Sub
        StructureSourceDataSet = StateCUSourceDataSet.Tables("structures_daily_ddd")
        'delete the current rows
        For Each sourcerow In StructureSourceDataSet.Select("wdid = '" & Replace(CurrentWDID, "'", "''") & "'")
            sourcerow.Delete()
        Next

        For r = 0 To dt.Rows.Count - 1

            ' Each grid row gives 31 records, day = column - 1, including the -999 placeholders
            ' for days past a month's end.
            For colS = 2 To 32
                Dim dr As DataRow = StructureSourceDataSet.NewRow

                dr.Item("wdid") = CurrentWDID
                dr.Item("year") = dt.Rows(r).Item(0)
                dr.Item("month") = dt.Rows(r).Item(1)
                dr.Item("day") = colS - 1
                dr.Item("diversion") = dt.Rows(r).Item(colS)

                StructureSourceDataSet.Rows.Add(dr)
            Next
        Next


        CopyDDDCopiedRecordsFromSourceToTargetDataset()
        CopyDDDFileFromSourceToTargetDataset()
        CreateDDDFileFromTargetDataset((dddfile), "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End Sub
    Private Sub frmDDD2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A value typed but not committed is dropped before the dirty check.
        dgv_daily_values.CancelEdit()
        If dirty_flag Then
            Dim response As DialogResult = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = System.Windows.Forms.DialogResult.Yes Then
                save()
            End If
        End If

        'now clear the datagridview
        dt.Clear()
        dirty_flag = False
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_daily_values.DataError
        MessageBox.Show("Invalid cell entry.  Diversion must be a number.  Please enter a number or press 'Esc' to undo cell edits.")
    End Sub

    Private Sub CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_daily_values.CellValidated
        dgv_daily_values.Rows(e.RowIndex).ErrorText = Nothing
    End Sub
    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_daily_values.CellValueChanged
        If dgv_ready Then 'recalc row total
            Select Case e.ColumnIndex
                Case 0, 1
                ' Column 33 is written by update_totals; handling it here would recurse.
                Case 33
                Case Else
                    dirty_flag = True
                    update_totals(e.RowIndex)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The monthly total counts the days the month has (February 28), as CreateDDDFileFromTargetDataset
    ''' does, and turns the sum of daily cfs into acre-feet (1 cfs for a day = 1.9835 af). One missing
    ''' day makes the month -999.
    ''' </summary>
    Private Sub update_totals(ByVal row_index As Short)
        Dim day As Short
        Dim last_day As Short
        Dim total As Single
        Dim x As Single

        With dgv_daily_values
            Select Case (.Item(1, row_index).Value)
                Case 2
                    last_day = 28
                Case 4, 6, 9, 11 'These months have 30 days
                    last_day = 30
                Case Else
                    last_day = 31
            End Select
            total = 0
            ' Day d is column d + 1.
            For day = 1 To last_day
                x = Single.Parse(.Item(day + 1, row_index).Value.ToString)
                If x = -999 Or total = -999 Then
                    total = -999
                Else
                    total = total + x
                End If
            Next

            If Not total = -999 Then
                .Item(33, row_index).Value = total * 1.9835
            Else
                .Item(33, row_index).Value = -999.0
            End If

        End With

    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, _
     ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_daily_values.CellValidating
        ' Validation is skipped during loading and bulk edits. Year, month and total are
        ' read-only.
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
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString) Then

            NotifyUserAndForceRedo("Please enter a diversion value", newValue)

        ElseIf Single.TryParse(newValue.FormattedValue.ToString, num) Then

            If (check_value(num) = False) Then
                NotifyUserAndForceRedo(("Daily diversion (cfs) must be a number between 0 and 9999."), newValue)
            End If
        Else
            NotifyUserAndForceRedo("Daily diversion must be a number", newValue)
        End If
    End Sub
    ''' <summary>
    ''' -999 is accepted as the missing-data marker. Otherwise the range is 0 to 9999 cfs, what the
    ''' file's 8-column "####.00" field holds.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case (single_value)
            Case -999
                Return True
            Case 0 To 9999 'Daily diversion in cfs
                Return True
            Case Else
                Return False
        End Select

    End Function
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancelling keeps focus in the cell until a valid value is entered or Esc reverts it.
        newValue.Cancel = True
    End Sub

End Class
