' Shows and edits the yearly crop acreages (or land fractions, when iclim is 0) of one structure
' or station, and writes them back to the CDS file. On load it fills dt from the
' structures_to_crops table: one row per crop in crop_characteristics and one Single column per
' year from cdsminyr to cdsmaxyr. It also fills dtt with a single total row, and the two tables
' are bound to the upper and lower grids. Typing, pasting, scaling and shifting set dirty_flag and
' recompute the totals, while dgv_ready holds back the per-cell handlers during loading and bulk
' changes. Graph, save and closing first check every cell against the 0 to 200000 range of
' check_value. Saving replaces the structure's records in the source dataset and regenerates the
' file.
Option Strict Off
Option Explicit On

Friend Class frmCDS2

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index into StrID and Str_IDName, taken from selid2 when iclim is 0 and from selid otherwise;
    ''' its StrID entry is the wdid used to filter records on load and on save.
    ''' </summary>
    Private CurrentStructureIndex As Integer
    ''' <summary>
    ''' Acreage table bound to the upper grid and read back by save; it stays Nothing when load
    ''' skips building it, and save then exits without writing.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' One-row totals table bound to the lower grid; its columns match dt's one for one, so a
    ''' column index means the same year in both grids.
    ''' </summary>
    Dim dtt As DataTable
    ''' <summary>
    ''' False while loading and while bulk edits run, so CellChanged, CellValidating and width
    ''' syncing ignore those changes; the bulk handlers call update_totals once themselves
    ''' afterwards.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set by any committed edit, cleared after load and after a completed save; save_as leaves it
    ''' set when its dialog is cancelled, and FormClosing relies on that to tell whether saving
    ''' happened.
    ''' </summary>
    Dim dirty_flag As Boolean

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        PublicFunctions.copyToClipboard(dgv_crop_acreages)
    End Sub
    ''' <summary>
    ''' Pastes CSV text from the clipboard into the grid; the 0 and 200000 bounds are the same
    ''' limits that check_value applies.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Dim lcount As Integer
        ' Turned off so each pasted cell does not trigger its own CellChanged recoloring and
        ' totals pass; totals are recomputed once below if the helper reports any cells changed.
        dgv_ready = False
        lcount = PublicFunctions.pasteFromClipboardCSVConstrainedNoMissing(dgv_crop_acreages, 0, 200000)

        If lcount > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub
    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        Dim lcount As Integer
        Dim lcount2 As Integer
        ' Same pattern as paste: suppress per-cell handlers, then recompute totals once only when
        ' the helper returns a positive count.
        dgv_ready = False
        lcount2 = dgv_crop_acreages.SelectedCells.Count
        ' The 0 and 200000 bounds match the acreage range of check_value, as in paste and shift.
        lcount = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_crop_acreages, 0, 200000, System.Convert.ToSingle(0), System.Convert.ToSingle(100))
        If lcount > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        Dim lcount As Integer
        Dim lcount2 As Integer
        ' Shift follows the same suppress, apply, then recompute sequence as scale, passing the 0
        ' to 200000 acreage limits.
        dgv_ready = False
        lcount2 = dgv_crop_acreages.SelectedCells.Count
        lcount = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_crop_acreages, 0, 200000, System.Convert.ToSingle(-100000), System.Convert.ToSingle(100000))
        If lcount > 0 Then
            dirty_flag = True
            update_totals()
        End If
        dgv_ready = True
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
            dgv_crop_acreages.SelectAll()
    End Sub

    Private Sub frmCDS2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim j As Short
        Dim rows() As DataRow
        Dim wherestring1 As String
        Dim monthlysum As Single
        Dim row As DataRow
        Dim k As Short
        Dim rows3() As DataRow
        Dim year_counter As Short

        Dim cropname_found() As Boolean
        Dim c As Short
        Dim totalsum As String

        ' A splash form with a wait cursor stays up while the files are read and the tables are
        ' built; it is closed before the totals are computed.
        Me.Cursor = Cursors.WaitCursor

        LoadingData.Show()
        LoadingData.Cursor = Cursors.WaitCursor
        LoadingData.Refresh()

        'Init form state.
        dgv_ready = False
        dirty_flag = False

        ' When flgFN is 1 after ReserveCheck, plain Save is disabled, leaving Save As; FormClosing
        ' then routes a save request through save_as.
        Call ReserveCheck(cdsfile)
        If flgFN = 1 Then
            mnuSave.Enabled = False
        End If

        'If station file does not exist and we are dealing with a stream network then the
        ' grid is not editable since there is no area history table to use
        If ClimStaExists = 0 And iclim = 0 Then
            mnuInputFileInfo.Enabled = False
            mnuGraph.Enabled = False
        End If

        'Forms are updated to deal with this label if the running agricultural
        '   water use has been selected for 'iclim = 0
        If iclim = 0 Then
            Label2.Text = "Upper grid displays fraction of land for each crop type in any year. Lower grid displays total and fractions should sum to 1."
        Else
            Label2.Text = "Upper grid displays acres of land for each crop type in any year. Lower grid displays total acreage for all crops."
        End If
        'Incorporated above change for the running agricultural water use.
        If iclim = 0 Then
            CurrentStructureIndex = selid2
        Else
            CurrentStructureIndex = selid
        End If

        ' In this branch only the labels and tyrs are set; dt and dtt stay Nothing and the grids
        ' get no data source, so the later total and coloring passes find no columns to process.
        If ClimStaExists = 0 And iclim = 0 Then
            Label1.Text = "Crop Data for Station: " & Trim(frmClimWts.txtID.Text) & "    " & Trim(frmClimWts.txtName.Text)
            ' Inclusive year count, e.g. cdsyb 1950 and cdsye 2000 give 51.
            tyrs = (cdsye - cdsyb) + 1
        Else
            If iclim = 0 Then
                Label1.Text = "Crop Data for Station: " & Trim(Str_IDName(CurrentStructureIndex))
            ElseIf iclim = 1 Then
                Label1.Text = "Crop Data for Structure: " & Trim(Str_IDName(CurrentStructureIndex))
            End If

            ' Both files are loaded into StateCUSourceDataSet and their tables are then read by
            ' name; the crop list comes from the characteristics table, not from the crops that
            ' happen to have records.
            LoadCCHFileIntoSourceDataset(cchfile)
            Dim crop_characteristics_table As DataTable = StateCUSourceDataSet.Tables("crop_characteristics")

            LoadCDSFileIntoSourceDataset(cdsfile)
            Dim structures_to_crops_table As DataTable = StateCUSourceDataSet.Tables("structures_to_crops")

            ' Year columns are named by the year itself, e.g. "1950"; save later recovers the year
            ' with Val on the column name.
            dt = New DataTable
            With dt
                Dim Cols As DataColumnCollection = .Columns
                Cols.Add("crop_name", GetType(String))
                For year_counter = cdsminyr To cdsmaxyr
                    Cols.Add(year_counter.ToString, GetType(Single))
                Next
                Cols = Nothing

                'Initialize the array of booleans delineating which crops exist and whether dimensioning is appropriate.
                ReDim cropname_found(crop_characteristics_table.Rows.Count - 1)

                For i = 0 To crop_characteristics_table.Rows.Count - 1

                    wherestring1 = ""
                    cropname = CStr(crop_characteristics_table.Rows.Item(i).Item("crop_name"))

                    wherestring1 = "wdid = '" & Trim(StrID(CurrentStructureIndex)) & "' and "
                    wherestring1 = wherestring1 & "crop_name = '" & cropname & "'"
                    rows = structures_to_crops_table.Select(wherestring1)
                    ' Sum of acreage over every year for this crop at this structure; only crops
                    ' with a positive total are added in this first pass, which places them above
                    ' the all-zero crops.
                    monthlysum = 0

                    For j = 0 To CShort(rows.Length - 1)
                        monthlysum = monthlysum + rows(j).Item("acreage")
                    Next
                    ' E.g. records of 0 for 1950 and 12.5 for 1951 give a sum of 12.5, so the crop
                    ' is added now; if all records are 0 or there are none, it waits for the
                    ' second pass.
                    If CDbl(monthlysum) > 0 Then
                        row = .NewRow
                        ' Once files are re-written, don't need ConvertCropName
                        cropname = CStr(crop_characteristics_table.Rows.Item(i).Item("crop_name"))
                        ' Displayed names go through ConvertCropName; save turns them back with
                        ' ConvertCropNameBack before writing.
                        row.Item("crop_name") = ConvertCropName(cropname)

                        For year_counter = cdsminyr To cdsmaxyr

                            ' Each year cell starts at 0 and adds every record matching wdid, year
                            ' and crop, so duplicate records for the same year are summed into one
                            ' value.
                            row.Item(year_counter.ToString) = 0.0
                            wherestring1 = "wdid = '" & Trim(StrID(CurrentStructureIndex)) & "' and "
                            wherestring1 = wherestring1 & "year = " & year_counter.ToString & " and "
                            wherestring1 = wherestring1 & "crop_name = '" & cropname & "'"
                            rows3 = structures_to_crops_table.Select(wherestring1)
                            For k = 0 To CShort(rows3.Length - 1)
                                row.Item(year_counter.ToString) += rows3(k).Item("acreage")
                            Next
                        Next

                        .Rows.Add(row)
                        cropname_found(i) = True
                    Else
                        cropname_found(i) = False
                    End If
                Next

                ' Second pass appends each crop not added above as an all-zero row, so every crop
                ' in the characteristics table appears once in the grid.
                For i = 0 To crop_characteristics_table.Rows.Count - 1
                    If Not cropname_found(i) Then
                        row = .NewRow
                        cropname = CStr(crop_characteristics_table.Rows.Item(i).Item("crop_name"))
                        ' Once files are re-written, don't need ConvertCropName
                        row.Item("crop_name") = ConvertCropName(cropname)
                        For year_counter = cdsminyr To cdsmaxyr
                            row.Item(year_counter.ToString) = 0.0
                        Next
                        .Rows.Add(row)
                    End If
                Next

            End With

            dtt = New DataTable
            With dtt
                Dim Cols As DataColumnCollection = .Columns
                Cols.Add("crop_name", GetType(String))
                For year_counter = cdsminyr To cdsmaxyr
                    Cols.Add(year_counter.ToString, GetType(Single))
                Next
                Cols = Nothing

                ' The totals table has one row whose year cells start at 0 and are filled by
                ' update_totals.
                row = .NewRow
                totalsum = " Total"
                row.Item("crop_name") = totalsum

                For year_counter = cdsminyr To cdsmaxyr
                    row.Item(year_counter.ToString) = 0.0
                Next
                .Rows.Add(row)
            End With

            'Set the attributes for the Acreage Data Grid.

            With dgv_crop_acreages
                .DataSource = dt
                .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
                .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
                .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
                .AllowUserToOrderColumns = False
                ' Set the first column.
                With .Columns("crop_name")
                    .Visible = True
                    .ReadOnly = True
                    .Width = 150
                    .HeaderText = "Crop Name"
                    .DisplayIndex = 0
                    ' Only the crop name column can be sorted; row order does not affect the
                    ' totals because update_totals sums each whole column.
                    .SortMode = DataGridViewColumnSortMode.Automatic
                    .Frozen() = True
                End With

                'Set the remaining columns
                For c = cdsminyr To cdsmaxyr
                    With .Columns(c.ToString)
                        .Visible = True
                        .ReadOnly = False
                        .Width = 50
                        ' Keeps the years in order after the name column, e.g. with cdsminyr 1950
                        ' the 1950 column is shown at position 1 and 1951 at position 2.
                        .DisplayIndex = c - cdsminyr + 1
                        .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                    End With
                Next
            End With
            With dgv_crop_totals
                .DataSource = dtt
                .ColumnHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 9)
                .DefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
                .RowHeadersDefaultCellStyle.Font = New Font(FontFamily.GenericSansSerif, 8)
                .AllowUserToOrderColumns = False
                ' Set the first column.
                With .Columns("crop_name")
                    .Visible = True
                    .ReadOnly = True
                    .Width = 150
                    .HeaderText = "Crop Name"
                    .DisplayIndex = 0
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .Frozen() = True
                End With

                'Set the remaining columns
                For c = cdsminyr To cdsmaxyr
                    ' Looks up the same year-named column as the upper grid, so widths and scroll
                    ' offsets line up column for column.
                    With .Columns(Format(c, ""))
                        .Visible = True
                        .ReadOnly = False
                        .Width = 50
                        .DisplayIndex = c - cdsminyr + 1
                        .DefaultCellStyle.Alignment() = DataGridViewContentAlignment.MiddleRight
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                    End With
                Next
            End With

        End If

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        'Update Totals
        update_totals()
        dgv_ready = True
        dirty_flag = False
        Me.BringToFront()
        Me.Cursor = Cursors.Default
        ' Marks any out-of-range or non-numeric loaded values in red and shows Label3 when there
        ' are any.
        Call color_the_grid_values()

    End Sub

    ''' <summary>
    ''' EndEdit commits the cell being edited and returns False when CellValidating rejects it;
    ''' check_the_grid_values then checks every cell before the chart is built from the upper grid.
    ''' </summary>
    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click
        Dim strY_Axis_Units As String
        Dim plot_string As String
        Dim X_Axis_Label As String
        Dim template_file As String

        'Check edits before leaving form.
        If Not dgv_crop_acreages.EndEdit() Then
            'EndEdit runs CellValidating, which keeps the invalid cell in edit mode, so
            ' don't need to set the focus on the failed control.
            Exit Sub
        Else
            If Not check_the_grid_values() Then
                Exit Sub
            End If
        End If


        intChartFlag = 3
        ' The axis units follow the same iclim switch as Label2: fractions for 0, acreage
        ' otherwise.
        If iclim = 0 Then
            ' ... agricultural crops ...
            strY_Axis_Units = "Crop (fraction of total)"
        Else
            ' ... landscape ...
            strY_Axis_Units = "Crop Acreage (AF)"
        End If
        X_Axis_Label = "Year"
        plot_string = Label1.Text
        template_file = "AnnualCropAcreageChart.xlt"
        Call CreateExcelChartFromAnnualCropAcreageDataGridView(dgv_crop_acreages, template_file, X_Axis_Label, strY_Axis_Units, plot_string)

    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' Sets the shared InpFile1 to the current CDS path before showing the info dialog modally.
        InpFile1 = cdsfile
        frmInputFileInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same commit-then-check guard as the graph command; the flag is cleared only after save
    ''' returns.
    ''' </summary>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        'Check edits before leaving form.
        If Not dgv_crop_acreages.EndEdit() Then
            'EndEdit runs CellValidating, which keeps the invalid cell in edit mode, so
            ' don't need to set the focus on the failed control.
            Exit Sub
        Else
            If Not check_the_grid_values() Then
                Exit Sub
            End If
        End If

        Call save()
        dirty_flag = False

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click

        'Check edits before leaving form.
        If Not dgv_crop_acreages.EndEdit() Then
            'EndEdit runs CellValidating, which keeps the invalid cell in edit mode, so
            ' don't need to set the focus on the failed control.
            Exit Sub
        Else
            If Not check_the_grid_values() Then
                Exit Sub
            End If
        End If
        Call save_as()

    End Sub
    ''' <summary>
    ''' The dialog starts at the current file's name and folder; on OK, cdsfile is repointed, so
    ''' later plain saves also go to the new file. On cancel, nothing is written and dirty_flag
    ''' stays as it was.
    ''' </summary>
    Private Sub save_as()

        SaveFileDialog1.Filter = "Historical crop distribution file (*.cds)|*.cds|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1

        SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(cdsfile).Name
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(cdsfile).DirectoryName

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            cdsfile = SaveFileDialog1.FileName
            Call save()
            dirty_flag = False

            ' After writing the CDS file, the RCU data is reloaded, checked, copied to the target
            ' dataset and rewritten to rcufile with the same kind of header line.
            Call LoadRCUDataIntoSourceDataSet()
            Call CheckRCUDataInSourceDataSet()
            Call CopyRCUCopiedRecordsFromSourceToTargetDataset()
            Call CopyRCUFileFromSourceToTargetDataset()
            Call CreateRCUFileFromTargetDataset(rcufile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

        End If

    End Sub
    ''' <summary>
    ''' Deletes every structures_to_crops record for this wdid, then adds one record for each
    ''' positive grid cell, so zeros are not stored. E.g. a crop showing 10 in 1950 and 0 in 1951
    ''' yields one record for 1950 only.
    ''' </summary>
    Private Sub save()
        Dim crop_data_table As DataTable = StateCUSourceDataSet.Tables("structures_to_crops")
        Dim drow As DataRow
        Dim somevalue As Boolean
        Dim rowindex As Integer
        Dim columnindex As Integer
        Dim summy As Single
        Dim col As Integer

        ' dt is Nothing when load skipped building the grids; nothing is deleted or written then.
        If dt Is Nothing Then
            Exit Sub
        End If

        For Each drow In crop_data_table.Select("wdid = '" & Trim(StrID(CurrentStructureIndex)) & "'")
            drow.Delete()
        Next

        somevalue = False
        For rowindex = 0 To dt.Rows.Count - 1
            summy = 0
            For columnindex = 1 To dt.Columns.Count - 1
                ' With Option Strict Off, each cell Object is converted to a number at run time
                ' for this sum; a crop whose row sums to 0 writes no records.
                summy = summy + dt.Rows(rowindex).Item(columnindex)
            Next
            If summy > 0 Then
                somevalue = True
                For columnindex = 1 To dt.Columns.Count - 1
                    If dt.Rows(rowindex).Item(columnindex) > 0 Then
                        drow = crop_data_table.NewRow()
                        drow.Item("wdid") = Trim(StrID(CurrentStructureIndex))
                        ' The column name is the year, so Val turns "1950" into 1950.
                        drow.Item("year") = Val(dt.Columns.Item(columnindex).ColumnName)
                        drow.Item("crop_name") = ConvertCropNameBack(dt.Rows(rowindex).Item(0))
                        drow.Item("acreage") = dt.Rows(rowindex).Item(columnindex)
                        crop_data_table.Rows.Add(drow)
                    End If
                Next
            End If
        Next

        ' When no crop has any positive value, a zero ALFALFA.TR21 record is written for every
        ' year, so the structure still has one record per year in the file.
        If Not (somevalue) Then
            For col = 1 To dt.Columns.Count - 1
                drow = crop_data_table.NewRow()
                drow.Item("wdid") = Trim(StrID(CurrentStructureIndex))
                drow.Item("year") = Val(dt.Columns.Item(col).ColumnName)
                drow.Item("crop_name") = "ALFALFA.TR21"
                drow.Item("acreage") = 0.0
                crop_data_table.Rows.Add(drow)
            Next
        End If

        ' The edited source table is copied to the target dataset and written out, with a header
        ' comment holding the time and the user name.
        Call CopyCDSCopiedRecordsFromSourceToTargetDataset()
        Call CopyCDSFileFromSourceToTargetDataset()
        Call CreateCDSFileFromTargetDataset(cdsfile, "# Modified by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    End Sub
    ''' <summary>
    ''' Decides whether closing goes ahead, then sets ExitFlagfrmCropDist and BlendStaCancel for the
    ''' code that opened the form.
    ''' </summary>
    Private Sub frmCDS2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim cc3 As Boolean
        Dim co1 As System.Windows.Forms.CloseReason
        Dim response As DialogResult

        ' If pending edits, make sure user wants to lose them.
        dgv_crop_acreages.CancelEdit()

        ' CancelEdit above drops a value still being typed, so only committed edits count as
        ' changes here.
        If dirty_flag Then
            ' Yes saves only if every cell is valid, otherwise closing is cancelled; No closes
            ' without saving.
            response = MessageBox.Show("Some values have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If response = Windows.Forms.DialogResult.Yes Then
                If check_the_grid_values() Then
                    If mnuSave.Enabled Then
                        save()
                    Else
                        ' When plain Save is disabled, the Save As dialog is used, and a still-set
                        ' dirty_flag means that dialog was cancelled, so the form stays open.
                        save_as()
                        If dirty_flag Then
                            eventArgs.Cancel = True
                            Exit Sub
                        End If
                    End If
                Else
                    eventArgs.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        If dt IsNot Nothing Then
            dt.Clear()
        End If

        LoadingData.Cursor = Cursors.Default
        LoadingData.Close()

        ' The Cancel value is kept and restored after the exit-flag handling, so that handling
        ' cannot change whether the form closes.
        cc3 = eventArgs.Cancel
        co1 = eventArgs.CloseReason
        ' 1 and 2 are kept as they are; 99 (set by mnuExit) and any other value become 0 with
        ' BlendStaCancel set to 1.
        Select Case ExitFlagfrmCropDist
            Case 99 ' Q for quit
                ExitFlagfrmCropDist = 0
                ' Cancel blending a station
                BlendStaCancel = 1
            Case 1
                ExitFlagfrmCropDist = 1
            Case 2
                ExitFlagfrmCropDist = 2
            Case Else
                ExitFlagfrmCropDist = 0
                ' Cancel blending a station
                BlendStaCancel = 1
        End Select
        eventArgs.Cancel = cc3
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ' 99 marks a close made from the Exit menu; FormClosing turns it into 0 and sets
        ' BlendStaCancel.
        ExitFlagfrmCropDist = 99
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the new width to the column with the same index in the totals grid; this works
    ''' because both tables have the same column layout.
    ''' </summary>
    Private Sub dgv_crop_acreages_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgv_crop_acreages.ColumnWidthChanged
        If dgv_ready Then
            dgv_crop_totals.Columns(e.Column.Index).Width = e.Column.Width
        End If
    End Sub

    ''' <summary>
    ''' Raised when the grid cannot store the typed text in a Single column, e.g. letters in a year
    ''' cell.
    ''' </summary>
    Private Sub dataGridView1_DataError(ByVal sender _
       As Object, ByVal e As DataGridViewDataErrorEventArgs) _
       Handles dgv_crop_acreages.DataError

        MessageBox.Show("Invalid cell entry.  Crop acreage must be a number >= 0.  Please enter a number or press 'Esc' to undo cell edits.")
    End Sub

#Region "Use CellValidating to validate and handle erroneous inputs"

    Private Sub CellValidated(ByVal sender As Object, ByVal e _
      As DataGridViewCellEventArgs) Handles dgv_crop_acreages.CellValidated
        dgv_crop_acreages.Rows(e.RowIndex).ErrorText = Nothing
    End Sub

    ''' <summary>
    ''' Ignores the crop name column and any change made while dgv_ready is False. Every accepted
    ''' change sets dirty_flag, but totals are recomputed only when grid_color finds every cell
    ''' valid, because update_totals parses every cell.
    ''' </summary>
    Private Sub CellChanged(ByVal sender As Object, ByVal e _
  As DataGridViewCellEventArgs) Handles dgv_crop_acreages.CellValueChanged
        If dgv_ready Then
            If e.ColumnIndex > 0 Then

                If color_the_grid_values() Then
                    dirty_flag = True
                    update_totals()
                    dgv_crop_acreages.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_crop_acreages.DefaultCellStyle)
                Else
                    dirty_flag = True
                    dgv_crop_acreages.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_crop_acreages.DefaultCellStyle)
                End If


            End If
        End If
    End Sub
    ''' <summary>
    ''' Sums each year column over all crop rows and writes the sum to the totals row at the same
    ''' column index. E.g. cells 10, 0 and 5.5 give 15.5. Every cell must hold a parseable number,
    ''' which is why CellChanged calls this only after a clean grid_color pass.
    ''' </summary>
    Private Sub update_totals()
        Dim col As Int16
        Dim row As Int16
        Dim colsum As Single

        With dgv_crop_acreages
            For col = 1 To .Columns.Count - 1
                colsum = 0
                For row = 0 To .Rows.Count - 1
                    colsum = colsum + Single.Parse(.Item(col, row).Value.ToString)
                Next
                ' add to the total row.
                dgv_crop_totals.Item(col, 0).Value = colsum
            Next
        End With

    End Sub
    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles dgv_crop_acreages.CellValidating

        ' Only runs after loading and outside bulk edits; the crop name column is read-only and is
        ' skipped.
        If dgv_ready Then
            Select Case e.ColumnIndex
                Case 0
                    ' The crop name column should not be changed.
                    GoTo skipout
                Case Else
                    Call CheckAcreage(e)
            End Select
        End If
skipout:

    End Sub
    ''' <summary>
    ''' Recolors the whole grid and shows Label3 when any cell fails; the result tells CellChanged
    ''' whether totals can be recomputed.
    ''' </summary>
    Private Function color_the_grid_values() As Boolean
        If grid_color(dgv_crop_acreages) Then
            Label3.Visible = False
            Return True
        Else
            Label3.Visible = True
            Return False
        End If
    End Function
    ''' <summary>
    ''' Used before graph, save and closing: when coloring finds a problem, grid_check finds the
    ''' first bad cell, and focus moves to it after a message.
    ''' </summary>
    Private Function check_the_grid_values() As Boolean
        If grid_color(dgv_crop_acreages) Then
            Label3.Visible = False
            Return True
        Else

            Dim badCell As DataGridViewCell = grid_check(dgv_crop_acreages)
            If badCell Is Nothing Then
                Label3.Visible = False
                Return True
            Else
                Label3.Visible = True
                MsgBox("Please enter a valid acreage value for the selected cell.")
                With dgv_crop_acreages
                    .Focus()
                    .CurrentCell = badCell
                End With
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Scans rows top to bottom and each row left to right, skipping column 0, and returns the
    ''' first cell that is blank, not a number, or outside 0 to 200000; it returns Nothing when all
    ''' cells pass.
    ''' </summary>
    Private Function grid_check(ByRef dgv As DataGridView) As DataGridViewCell

        Dim i As Int16
        Dim j As Int16

        Dim cellval As DataGridViewCell
        Dim cellstring As String
        Dim single_value As Single
        Dim bad_cell As DataGridViewCell

        bad_cell = Nothing
        With dgv
            For i = 0 To .Rows.Count - 1
                For j = 0 To .Columns.Count - 1
                    cellval = .Item(j, i)

                    Select Case cellval.ColumnIndex
                        ' don't need to check the crop name column
                        Case 0
                        Case Else
                            cellstring = Trim$(cellval.FormattedValue.ToString())
                            If cellstring = "" Then
                                bad_cell = cellval
                                Return bad_cell
                            Else
                                If Single.TryParse(cellstring, single_value) Then
                                    If Not check_value(single_value) Then
                                        bad_cell = cellval
                                        Return bad_cell
                                    End If
                                Else
                                    bad_cell = cellval
                                    Return bad_cell
                                End If
                            End If
                    End Select
                Next
            Next
        End With
        Return bad_cell
    End Function
    ''' <summary>
    ''' Both bounds are inclusive: 0 and 200000 pass, while -0.1 and 200000.5 fail.
    ''' </summary>
    Private Function check_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            Case 0 To 200000
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Applies the same three tests as grid_check but visits every cell, coloring failures red on
    ''' pale goldenrod and resetting passing cells to black. It returns False when at least one cell
    ''' failed.
    ''' </summary>
    Private Function grid_color(ByRef dgv As DataGridView) As Boolean
        Dim all_data_good As Boolean
        Dim black_style As New DataGridViewCellStyle
        Dim red_style As New DataGridViewCellStyle

        Dim i As Int16
        Dim j As Int16

        Dim cellval As DataGridViewCell
        Dim cellstring As String
        Dim single_value As Single

        all_data_good = True

        black_style = New DataGridViewCellStyle
        ' Both styles start as copies of the grid's default style, so they differ from it only in
        ' the colors set below.
        black_style = dgv.DefaultCellStyle.Clone()
        black_style.ForeColor = Color.Black

        red_style = New DataGridViewCellStyle
        red_style = dgv.DefaultCellStyle.Clone()
        red_style.ForeColor = Color.Red
        red_style.BackColor = Color.PaleGoldenrod
        red_style.SelectionForeColor = Color.Red

        With dgv
            For i = 0 To .Rows.Count - 1
                For j = 0 To .Columns.Count - 1
                    cellval = .Item(j, i)

                    Select Case cellval.ColumnIndex
                        ' don't need to check the crop name column
                        Case 0
                        Case Else
                            cellstring = Trim$(cellval.FormattedValue.ToString())
                            If cellstring = "" Then
                                cellval.Style.ApplyStyle(red_style)
                                all_data_good = False
                            Else
                                If Single.TryParse(cellstring, single_value) Then
                                    If check_value(single_value) Then
                                        cellval.Style.ApplyStyle(black_style)
                                    Else
                                        cellval.Style.ApplyStyle(red_style)
                                        all_data_good = False
                                    End If
                                Else
                                    cellval.Style.ApplyStyle(red_style)
                                    all_data_good = False
                                End If
                            End If
                    End Select
                Next
            Next
        End With
        Return all_data_good
    End Function

    ''' <summary>
    ''' Checks the text being committed before it is stored: blank, non-numeric and out-of-range
    ''' text each get their own message, and the edit is refused.
    ''' </summary>
    Private Sub CheckAcreage(ByVal newValue As DataGridViewCellValidatingEventArgs)

        Dim flt_return_value As Single
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter an acreage", newValue)
        Else
            If Single.TryParse(newValue.FormattedValue.ToString, flt_return_value) Then
                If Not check_value(flt_return_value) Then
                    NotifyUserAndForceRedo("An acreage must be a number between 0 and 200,000", newValue)
                End If
            Else
                NotifyUserAndForceRedo("An acreage must be a number", newValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting Cancel on the validating event keeps the cell in edit mode, so the user must correct
    ''' the value or press Esc.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        newValue.Cancel = True
    End Sub

    ''' <summary>
    ''' Copies the horizontal offset to the totals grid so its year columns stay under the matching
    ''' columns above.
    ''' </summary>
    Private Sub dgv_crop_acreages_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgv_crop_acreages.Scroll
        If e.ScrollOrientation = ScrollOrientation.HorizontalScroll Then
            dgv_crop_totals.HorizontalScrollingOffset = dgv_crop_acreages.HorizontalScrollingOffset
        End If
    End Sub

#End Region


End Class
