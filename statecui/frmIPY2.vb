' Gives an editable per-year grid for one structure: four irrigation-method acreages, a maximum
' monthly pumping value and a GWMODE flag from the IPY source tables, shown beside read-only
' totals of the IPY acreages and of the CDS crop acreages. On load it reads the IPY and CDS files
' into the shared source dataset, builds the local table dt with one row per year and binds it to
' dgv_data. Typed edits, pastes, scaling and shifting are held to fixed ranges: acreage 0 to
' 200,000, pumping 0 to 100,000 and GWMODE 1 to 3. These actions also recolor failing cells and
' refresh the IPY totals, and dgv_ready mutes the grid events while the code changes many cells at
' once. Saving replaces the structure's rows in the three source tables with the contents of dt
' and rewrites the IPY file through the target dataset, and dirty_flag decides whether closing the
' form offers a save.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Friend Class frmIPY2
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Index into Dimensions.StrID, taken once at load from Dimensions.selid; save() uses it and
    ''' never rereads selid, so rows are written back for the structure that was loaded even if
    ''' selid changes while the form is open.
    ''' </summary>
    Dim CurrentStructureIndex As Integer
    ''' <summary>
    ''' Local table bound to dgv_data with columns in a fixed order: 0 year, 1 to 4 acreages, 5 IPY
    ''' total, 6 CDS total, 7 pumping, 8 gwmode. The grid's columns are generated from it in that
    ''' order, so every column-index test in this form depends on that order.
    ''' </summary>
    Dim dt As System.Data.DataTable
    ''' <summary>
    ''' False while the form itself changes many cells (load, paste, scale, shift); CellChanged and
    ''' CellValidating return at once while it is False, so they do not validate, recolor or total
    ''' once per changed cell.
    ''' </summary>
    Dim dgv_ready As Boolean
    ''' <summary>
    ''' Set when grid values change and cleared after a save; FormClosing reads it to decide whether
    ''' to offer saving.
    ''' </summary>
    Dim dirty_flag As Boolean

    ''' <summary>
    ''' One handler serves both copy menu items and copies the current grid selection to the
    ''' clipboard.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, _mnuCopyVisible_1.Click
        PublicFunctions.copyToClipboard(dgv_data)
    End Sub

    ''' <summary>
    ''' A paste is allowed only when the selection lies wholly inside one editable group: columns 1
    ''' to 4 (acreage, 0 to 200,000), column 7 alone (pumping, 0 to 100,000) or column 8 alone
    ''' (integer GWMODE, 1 to 3). The group is chosen from the selection's lowest and highest
    ''' column. A selection from column 2 to 7 has minimum 2 and maximum 7, so it gets the
    ''' not-editable message, and one from 7 to 8 gets the different-data-types message.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click

        ' Keeps CellChanged from recoloring and retotalling the grid once for every pasted cell;
        ' totals are recomputed once after the paste instead.
        dgv_ready = False

        Dim col_min As Integer
        Dim col_max As Integer

        Dim count As Integer
        Dim count1 As Integer
        Dim count2 As Integer

        col_min = PublicFunctions.dgv_selected_column_min(dgv_data)
        col_max = PublicFunctions.dgv_selected_column_max(dgv_data)

        Select Case col_min
            ' A lowest column of -1 gets the generic message, and 0, the read-only year column,
            ' gets the not-editable message.
            Case -1

                Dimensions.MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid paste location."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Paste Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 0

                Dimensions.MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid paste location. Contains columns that are not editable."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Paste Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 1 To 4
                Select Case col_max
                    Case 1 To 4
                        ' Only a positive return marks the form dirty. For the acreage columns it
                        ' also refreshes column 5, which is their sum.
                        count = PublicFunctions.pasteFromClipboardCSVConstrainedNoMissing(dgv_data, 0.0, 200000.0)
                        If count > 0 Then
                            dirty_flag = True
                            update_totals()
                        End If
                        Exit Select
                    Case Else
                        Dimensions.MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid paste location. Contains columns that are not editable."
                        Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                        Dimensions.MyMsgBoxTitle = "StateCU - Paste Data"
                        Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        Exit Select
                End Select
            ' Columns 5 and 6 hold derived totals and never accept pasted values.
            Case 5 To 6
                Dimensions.MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid paste location. Contains columns that are not editable."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Paste Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 7
                Select Case col_max
                    Case 7
                        ' No total depends on pumping, so this branch does not call update_totals.
                        count1 = PublicFunctions.pasteFromClipboardCSVConstrainedNoMissing(dgv_data, 0.0, 100000.0)
                        If count1 > 0 Then
                            dirty_flag = True
                        End If
                        Exit Select
                    Case Else
                        Dimensions.MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid paste location. Contains columns of different data types."
                        Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                        Dimensions.MyMsgBoxTitle = "StateCU - Paste Data"
                        Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        Exit Select
                End Select
            Case 8
                Select Case col_max
                    Case 8
                        ' GWMODE goes through the integer variant with bounds 1 and 3, the same
                        ' values check_gwmode_value accepts.
                        count2 = PublicFunctions.pasteFromClipboardCSVConstrainedNoMissingInteger(dgv_data, 1, 3)
                        If count2 > 0 Then
                            dirty_flag = True
                        End If
                        Exit Select
                    Case Else
                        Dimensions.MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid paste location. Contains columns of different data types."
                        Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                        Dimensions.MyMsgBoxTitle = "StateCU - Paste Data"
                        Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        Exit Select
                End Select
            Case Else
                Dimensions.MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid paste location."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Paste Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
        End Select

        ' Reached on every path, the error messages included, so later user edits are validated
        ' again.
        dgv_ready = True

    End Sub

    ''' <summary>
    ''' Multiplies the selected cells using the same column groups and messages as paste, except
    ''' that any selection starting at column 8 (GWMODE) is refused whatever its highest column.
    ''' </summary>
    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        dgv_ready = False

        Dim col_min As Integer
        Dim col_max As Integer

        Dim count As Integer
        Dim count1 As Integer

        col_min = PublicFunctions.dgv_selected_column_min(dgv_data)
        col_max = PublicFunctions.dgv_selected_column_max(dgv_data)

        Select Case col_min
            Case -1

                Dimensions.MyMsgBoxPrompt = "Error:  Unable to scale values. Invalid scale location."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Scale Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 0

                Dimensions.MyMsgBoxPrompt = "Error:  Unable to scale values. Invalid scale location. Contains columns that are not editable."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Scale Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 1 To 4
                Select Case col_max
                    Case 1 To 4
                        ' The value bounds of 0 and 200,000 are the same range check_acreage_value
                        ' accepts; the second pair of bounds is passed as 0 and 100.
                        count = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_data, 0.0, 200000.0, 0.0, 100.0)
                        If count > 0 Then
                            dirty_flag = True
                            update_totals()
                        End If
                        Exit Select
                    Case Else
                        Dimensions.MyMsgBoxPrompt = "Error:  Unable to scale values. Invalid scale location. Contains columns that are not editable."
                        Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                        Dimensions.MyMsgBoxTitle = "StateCU - Scale Data"
                        Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        Exit Select
                End Select
            Case 5 To 6
                Dimensions.MyMsgBoxPrompt = "Error:  Unable to scale values. Invalid scale location. Contains columns that are not editable."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Scale Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 7
                Select Case col_max
                    Case 7
                        ' Pumping uses the 0 to 100,000 range that check_pumping_value accepts. No
                        ' total depends on it, so update_totals is not called here.
                        count1 = PublicFunctions.ScaleDataGridViewSelectionConstrained(dgv_data, 0.0, 100000.0, 0.0, 100.0)
                        If count1 > 0 Then
                            dirty_flag = True
                        End If
                        Exit Select
                    Case Else
                        Dimensions.MyMsgBoxPrompt = "Error:  Unable to scale values. Invalid scale location. Contains columns of different data types."
                        Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                        Dimensions.MyMsgBoxTitle = "StateCU - Scale Data"
                        Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        Exit Select
                End Select
            Case 8
                Dimensions.MyMsgBoxPrompt = "Error:  Unable to scale values. Invalid scale location. Scaling not allowed in GWMODE column."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Scale Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            Case Else
                Dimensions.MyMsgBoxPrompt = "Error:  Unable to scale values. Invalid scale location."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Scale Data"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
        End Select

        dgv_ready = True

    End Sub

    ''' <summary>
    ''' Adds a value to the selected cells under the same column gating as scaling, with column 8
    ''' refused and only acreage changes refreshing the IPY totals.
    ''' </summary>
    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        dgv_ready = False

        Dim col_min As Integer
        Dim col_max As Integer

        Dim count As Integer
        Dim count1 As Integer


        col_min = PublicFunctions.dgv_selected_column_min(dgv_data)
        col_max = PublicFunctions.dgv_selected_column_max(dgv_data)

        Select Case col_min
            Case -1

                Dimensions.MyMsgBoxPrompt = "Error:  Unable to adjust values. Invalid selection."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Add Value"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 0

                Dimensions.MyMsgBoxPrompt = "Error:  Unable to adjust values. Invalid selection. Contains columns that are not editable."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Add Value"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 1 To 4
                Select Case col_max
                    Case 1 To 4
                        ' The first pair of bounds matches the acreage range; the second pair is
                        ' passed as -100,000 and 100,000.
                        count = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_data, 0, 200000, -100000, 100000)
                        If count > 0 Then
                            dirty_flag = True
                            update_totals()
                        End If
                        Exit Select
                    Case Else
                        Dimensions.MyMsgBoxPrompt = "Error:  Unable to adjust values. Invalid selection. Contains columns that are not editable."
                        Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                        Dimensions.MyMsgBoxTitle = "StateCU - Add Value"
                        Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        Exit Select
                End Select
            Case 5 To 6
                Dimensions.MyMsgBoxPrompt = "Error:  Unable to adjust values. Invalid selection. Contains columns that are not editable."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Add Value"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                Exit Select
            Case 7
                Select Case col_max
                    Case 7
                        ' Same pattern for pumping: bounds of 0 to 100,000, with the second pair
                        ' again passed as -100,000 and 100,000.
                        count1 = PublicFunctions.ShiftDataGridViewSelectionConstrained(dgv_data, 0.0, 100000.0, -100000.0, 100000.0)
                        If count1 > 0 Then
                            dirty_flag = True
                        End If
                        Exit Select
                    Case Else
                        Dimensions.MyMsgBoxPrompt = "Error:  Unable to adjust values. Invalid selection. Contains columns of different data types."
                        Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                        Dimensions.MyMsgBoxTitle = "StateCU - Add Value"
                        Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                        Exit Select
                End Select
            Case 8
                Dimensions.MyMsgBoxPrompt = "Error:  Unable to adjust values. Invalid selection. Adding values not allowed in GWMODE column."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Add Value"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            Case Else
                Dimensions.MyMsgBoxPrompt = "Error:  Unable to adjust values. Invalid selection."
                Dimensions.MyMsgBoxStyle = VB.MsgBoxStyle.Exclamation
                Dimensions.MyMsgBoxTitle = "StateCU - Add Value"
                Dimensions.MyMsgBoxResponse = VB.MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
        End Select

        dgv_ready = True

    End Sub

    ''' <summary>
    ''' Selects every grid cell, including the read-only year and total columns.
    ''' </summary>
    Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSelectAllVisible.Click
        dgv_data.SelectAll()
    End Sub

    ''' <summary>
    ''' Order matters here. dgv_ready stays False until binding, column setup and update_totals have
    ''' finished, so the value changes they cause are not treated as user edits, and dirty_flag is
    ''' cleared again at the end for the same reason.
    ''' </summary>
    Private Sub frmIPY2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Set STATEMOD DataSet table source filename, construct column headers,
        ' and load the STATEMOD data file into the dataset table for this frmIPY form.

        Dim return_value As Integer

        ' Shows the LoadingData form with wait cursors; Refresh paints it before the file loading
        ' below blocks the UI thread.
        Cursor = System.Windows.Forms.Cursors.WaitCursor : LoadingData.Show() : LoadingData.Cursor = Cursors.WaitCursor : LoadingData.Refresh()

        dgv_ready = False

        dirty_flag = False

        Label1.Text = "Historical irrig. method, max pumping rate and applic. mode for structure: " & Dimensions.Str_IDName(Dimensions.selid)

        Label2.Text = "Irrig method values are acres; max pumping values are AF/month; applic mode is a flag (1,2,3); missing data are not allowed." _
                    & vbCrLf & "Please note that IPY and CDS file total acreages should agree.  If they do not, StateCU will scale the IPY acreages to make them match."

        CurrentStructureIndex = Dimensions.selid

        ' Load the input file data into the source dataset.
        return_value = PublicFunctions.LoadIPYFileIntoSourceDataset(Dimensions.ipyfile)

        ' Load the irrigation method data into the dataset table for this form.
        Dim Dt2, Dt3, Dt4 As Data.DataTable
        ' The three IPY tables are read from the shared source dataset after the IPY load, and
        ' each is filtered below by wdid and year.
        Dt2 = PublicFunctions.StateCUSourceDataSet.Tables("structures_irrigation_method")
        Dt3 = PublicFunctions.StateCUSourceDataSet.Tables("structures_max_pumping")
        Dt4 = PublicFunctions.StateCUSourceDataSet.Tables("structures_gwmode")

        ' The CDS load fills structures_to_crops in the same dataset. Here it feeds only the
        ' read-only CDS total column.
        return_value = PublicFunctions.LoadCDSFileIntoSourceDataset(Dimensions.cdsfile)
        Dim Dt5 As Data.DataTable
        Dt5 = PublicFunctions.StateCUSourceDataSet.Tables("structures_to_crops")

        ' A new table is built on each load, so the grid holds only the selected structure's
        ' years.
        dt = New System.Data.DataTable

        With dt
            With .Columns
                .Add("year", GetType(Short))
                .Add("sw_flood_acreage", GetType(Single))
                .Add("sw_sprinkler_acreage", GetType(Single))
                .Add("sw_gw_flood_acreage", GetType(Single))
                .Add("sw_gw_sprinkler_acreage", GetType(Single))
                .Add("total_ipy_file_acreage", GetType(Single))
                .Add("total_cds_file_acreage", GetType(Single))
                .Add("max_monthly_pumping_af", GetType(Single))
                .Add("gwmode", GetType(Short))
            End With
            ' Year is unique, so each year appears once. Every other column refuses DBNull, so
            ' committing an empty value into dt fails instead of storing a null.
            .Columns("year").Unique = True
            .Columns("sw_flood_acreage").AllowDBNull = False
            .Columns("sw_sprinkler_acreage").AllowDBNull = False
            .Columns("sw_gw_flood_acreage").AllowDBNull = False
            .Columns("sw_gw_sprinkler_acreage").AllowDBNull = False
            .Columns("total_ipy_file_acreage").AllowDBNull = False
            .Columns("total_cds_file_acreage").AllowDBNull = False
            .Columns("max_monthly_pumping_af").AllowDBNull = False
            .Columns("gwmode").AllowDBNull = False

            'ipyminyr, ipymaxyr
            Dim yr As Short
            Dim im_rows() As DataRow
            Dim max_rows() As DataRow
            Dim gw_rows() As DataRow
            Dim cds_rows() As DataRow
            Dim cds_row As DataRow
            Dim criteria As String
            Dim crop_total As Single
            Dim net_row As DataRow
            ' Builds one row per year from ipyminyr to ipymaxyr inclusive. Each year in that range
            ' needs a row for this wdid in the irrigation method, max pumping and gwmode tables,
            ' because only the first match, index 0, is read.
            For yr = Dimensions.ipyminyr To Dimensions.ipymaxyr
                net_row = .NewRow
                net_row("year") = yr
                criteria = ""
                ' For example the filter reads wdid = 'ID' and year = 1990, with the ID trimmed.
                ' The same criteria string is reused for all four tables.
                criteria = "wdid = '" & Trim(Dimensions.StrID(CurrentStructureIndex)) & "' and "
                criteria = criteria & "year = " & Trim(Format(yr, ""))
                im_rows = Dt2.Select(criteria)
                net_row("sw_flood_acreage") = im_rows(0)("sw_flood_acreage")
                net_row("sw_sprinkler_acreage") = im_rows(0)("sw_sprinkler_acreage")
                net_row("sw_gw_flood_acreage") = im_rows(0)("sw_gw_flood_acreage")
                net_row("sw_gw_sprinkler_acreage") = im_rows(0)("sw_gw_sprinkler_acreage")
                ' The four acreages are added late-bound under Option Strict Off; for example 120
                ' + 30 + 0 + 50 gives 200.
                net_row("total_ipy_file_acreage") = im_rows(0)("sw_flood_acreage") + im_rows(0)("sw_sprinkler_acreage") + im_rows(0)("sw_gw_flood_acreage") + im_rows(0)("sw_gw_sprinkler_acreage")
                crop_total = 0
                ' A structure can have several crop rows in one year. Their acreages are summed,
                ' for example 80 + 45 = 125, and a year with no crop rows gets 0.
                cds_rows = Dt5.Select(criteria)
                For Each cds_row In cds_rows
                    crop_total = crop_total + cds_row("acreage")
                Next cds_row
                net_row("total_cds_file_acreage") = crop_total
                max_rows = Dt3.Select(criteria)
                net_row("max_monthly_pumping_af") = max_rows(0)("max_monthly_pumping_af")
                gw_rows = Dt4.Select(criteria)
                net_row("gwmode") = gw_rows(0)("gwmode")
                .Rows.Add(net_row)
            Next yr
        End With

        ' Binding creates one grid column per dt column in the same order, so grid column indices
        ' equal dt column indices. Each column then gets its header, width, editability and
        ' format, and column reordering and sorting are turned off so columns and rows keep that
        ' layout.
        With dgv_data
            .DataSource = dt
            .ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 9.0!)
            .DefaultCellStyle.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.0!)
            .RowHeadersDefaultCellStyle.Font = New System.Drawing.Font(FontFamily.GenericSansSerif, 8.0!)
            .AllowUserToOrderColumns = False

            With .Columns("year")
                .Visible = True
                .ReadOnly = True
                .Width = 30
                .HeaderText = "Year"
                .DisplayIndex = 0
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Frozen = False
            End With
            With .Columns("sw_flood_acreage")
                .Visible = True
                .ReadOnly = False
                .Width = 65
                .HeaderText = "SW Flood Acreage"
                .DisplayIndex = 1
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Validation reads the formatted text, so an acreage is checked at two-decimal
                ' rounding; a stored 12.346 shows, and is checked, as 12.35.
                .DefaultCellStyle.Format = "#####0.00"
            End With
            With .Columns("sw_sprinkler_acreage")
                .Visible = True
                .ReadOnly = False
                .Width = 65
                .HeaderText = "SW Sprinkler Acreage"
                .DisplayIndex = 2
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "#####0.00"
            End With
            With .Columns("sw_gw_flood_acreage")
                .Visible = True
                .ReadOnly = False
                .Width = 65
                .HeaderText = "SW/GW Flood Acreage"
                .DisplayIndex = 3
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "#####0.00"
            End With
            With .Columns("sw_gw_sprinkler_acreage")
                .Visible = True
                .ReadOnly = False
                .Width = 65
                .HeaderText = "SW/GW Sprinkler Acreage"
                .DisplayIndex = 4
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "#####0.00"
            End With
            With .Columns("total_ipy_file_acreage")
                .Visible = True
                ' Both totals are read-only and shaded grey. Column 5 is rewritten by
                ' update_totals, while column 6 keeps its load-time value.
                .ReadOnly = True
                .Width = 65
                .HeaderText = "Total IPY File Acreage"
                .DisplayIndex = 5
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "#####0.00"
                .DefaultCellStyle.BackColor = Color.LightGray
                .Frozen = False
            End With
            With .Columns("total_cds_file_acreage")
                .Visible = True
                .ReadOnly = True
                .Width = 65
                .HeaderText = "Total CDS File Acreage"
                .DisplayIndex = 6
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .DefaultCellStyle.Format = "#####0.00"
                .DefaultCellStyle.BackColor = Color.LightGray
                .Frozen = False
            End With
            With .Columns("max_monthly_pumping_af")
                .Visible = True
                .ReadOnly = False
                .Width = 65
                .HeaderText = "Max Monthly Pumping (AF)"
                .DisplayIndex = 7
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Pumping is displayed, and therefore checked, at one decimal place.
                .DefaultCellStyle.Format = "#####0.0"
            End With
            With .Columns("gwmode")
                .Visible = True
                .ReadOnly = False
                .Width = 65
                .HeaderText = "StateCU GWMODE Flag"
                .DisplayIndex = 8
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' With the custom format "#" a value of 0 displays as empty text, so grid_check
                ' and grid_color report a zero GWMODE as a missing value.
                .DefaultCellStyle.Format = "#"
            End With
        End With

        LoadingData.Cursor = Cursors.Default : LoadingData.Close()

        ' Fills column 5 from the bound acreage cells while dgv_ready is still False, so the
        ' writes are not handled as edits.
        update_totals()

        dgv_ready = True
        ' Cleared once binding and totals are done, so simply opening the form never counts as a
        ' change.
        dirty_flag = False

        Me.BringToFront()
        Me.Cursor = System.Windows.Forms.Cursors.Default

        ' Check the records for valid data.
        Me.color_the_grid_values()

    End Sub


    ''' <summary>
    ''' Charts the grid only when the pending edit commits and every cell passes
    ''' check_the_grid_values; if a cell fails, that function selects it and nothing is charted.
    ''' </summary>
    Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click

        Dim XTitle As String
        Dim YTitle As String
        Dim ChartTitle As String
        Dim ChartFile As String

        ' Set the chart flag.
        Dimensions.intChartFlag = 7

        ' EndEdit first runs the pending cell's validation; if CellValidating cancels, EndEdit
        ' returns False and nothing is charted.
        If Not dgv_data.EndEdit() Then
            ' The screen could not be validated - no chart.
        ElseIf check_the_grid_values() = True Then
            ' The records hold valid data.

            ' Continue with chart creation.
            YTitle = "Acreage"
            XTitle = "Year"
            ' The chart title reuses Label1, which names the structure and its ID.
            ChartTitle = Label1.Text
            ChartFile = "AnnualIrrigatedAcreageAndMaxPumpingRateChart.xlt"

            ' Create the chart.
            ExcelCharting.CreateExcelChartFromAnnualIrrigatedAcreageDataGridView(dgv_data, Dimensions.intGraphGW, ChartFile, XTitle, YTitle, ChartTitle)

        End If

    End Sub

    ''' <summary>
    ''' Points the shared InpFile1 at the current IPY file and then shows the file info dialog
    ''' modally.
    ''' </summary>
    Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        Dimensions.InpFile1 = Dimensions.ipyfile
        frmInputFileInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' EndEdit commits the cell being edited and runs its validation first, so a value still being
    ''' typed is checked and included before the grid check and save.
    ''' </summary>
    Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        ' Before saving, perform a check on the if the grid is complete and has
        ' valid data in each cell.
        If Not dgv_data.EndEdit() Then
            ' The screen could not be validated - no save.
        ElseIf check_the_grid_values() = True Then
            save()
            ' Cleared only after save() returns; a failed grid check leaves the flag set, so the
            ' close prompt still appears.
            dirty_flag = False
        Else
            ' The save was canceled - leave the dirty flag as is.
        End If
    End Sub

    ''' <summary>
    ''' Uses the same gate as mnuSave. save_as() clears dirty_flag itself, and only when the user
    ''' confirms the dialog.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click

        ' Before saving, perform a check on the if the grid is complete and has
        ' valid data in each cell.
        If Not dgv_data.EndEdit() Then
            ' The screen could not be validated - no save.
        ElseIf check_the_grid_values() = True Then
            save_as()
        Else
            ' The save was canceled - leave the dirty flag as is.
        End If

    End Sub

    ''' <summary>
    ''' Asks for a new IPY path, starting from the current file's name and folder. The shared
    ''' ipyfile is pointed at the chosen path before save() runs, so the data goes to the new file
    ''' and later saves use it too. A cancelled dialog changes nothing.
    ''' </summary>
    Private Sub save_as()

        SaveFileDialog1.Filter = "Effic. and irrig. method (*.ipy)|*.ipy|All Files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = My.Computer.FileSystem.GetFileInfo(ipyfile).Name
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.GetFileInfo(ipyfile).DirectoryName

        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            ' User chose the OK button.
            ipyfile = SaveFileDialog1.FileName
            save()
            dirty_flag = False

            ' Update the corresponding RCU file, if it exists, by creating a new RCU file in the target dataset.
            PublicFunctions.LoadRCUDataIntoSourceDataSet()
            PublicFunctions.CheckRCUDataInSourceDataSet()
            PublicFunctions.CopyRCUCopiedRecordsFromSourceToTargetDataset()
            PublicFunctions.CopyRCUFileFromSourceToTargetDataset()
            PublicFunctions.CreateRCUFileFromTargetDataset(rcufile, "# Modified (updated IPY file name) by the StateCU GUI on: " & DateTime.Now & " by user: " & My.User.Name)

        End If

    End Sub

    ''' <summary>
    ''' Writes dt back by replacing rows rather than updating them. Every row for this wdid is
    ''' removed from the three IPY source tables, and one row per grid year is added to each, so no
    ''' years outside the grid's range are left behind. The two total columns are not written:
    ''' column 5 is rebuilt from the acreages on the next load, and column 6 comes from CDS data.
    ''' </summary>
    Private Sub save()

        Dim Dt2, Dt3, Dt4 As Data.DataTable
        Dim im_rows() As DataRow, max_rows() As DataRow, gw_rows() As DataRow
        Dt2 = PublicFunctions.StateCUSourceDataSet.Tables("structures_irrigation_method")
        Dt3 = PublicFunctions.StateCUSourceDataSet.Tables("structures_max_pumping")
        Dt4 = PublicFunctions.StateCUSourceDataSet.Tables("structures_gwmode")

        Dim NewRow, newrow3, newrow4 As Data.DataRow

        ' The filter has no year term, so it matches every year of the structure.
        im_rows = Dt2.Select("wdid = '" & Trim(Dimensions.StrID(CurrentStructureIndex)) & "'")
        For Each im_row In im_rows
            ' Just delete the current structure's row in case the year range was changed.
            im_row.Delete()
        Next

        max_rows = Dt3.Select("wdid = '" & Trim(Dimensions.StrID(CurrentStructureIndex)) & "'")
        For Each max_row In max_rows
            ' Just delete the current structure's row in case the year range was changed.
            max_row.Delete()
        Next

        gw_rows = Dt4.Select("wdid = '" & Trim(Dimensions.StrID(CurrentStructureIndex)) & "'")
        For Each gw_row In gw_rows
            ' Just delete the current structure's row in case the year range was changed.
            gw_row.Delete()
        Next

        Dim yr As Integer
        ' The loop variable is a row index, not a year; the year comes from column 0 of each dt
        ' row.
        For yr = 0 To dt.Rows.Count - 1
            NewRow = Dt2.NewRow
            newrow3 = Dt3.NewRow
            newrow4 = Dt4.NewRow

            ' The trimmed ID matches the trimmed value used in the load filter, so a later load
            ' finds these rows.
            NewRow("wdid") = Trim(Dimensions.StrID(CurrentStructureIndex))
            NewRow("year") = dt.Rows(yr)(0)
            NewRow("sw_flood_acreage") = dt.Rows(yr).Item("sw_flood_acreage")
            NewRow("sw_sprinkler_acreage") = dt.Rows(yr).Item("sw_sprinkler_acreage")
            NewRow("sw_gw_flood_acreage") = dt.Rows(yr).Item("sw_gw_flood_acreage")
            NewRow("sw_gw_sprinkler_acreage") = dt.Rows(yr).Item("sw_gw_sprinkler_acreage")

            Dt2.Rows.Add(NewRow)

            newrow3("wdid") = Trim(Dimensions.StrID(CurrentStructureIndex))
            newrow3("year") = dt.Rows(yr)(0)
            newrow3("max_monthly_pumping_af") = dt.Rows(yr).Item("max_monthly_pumping_af")

            Dt3.Rows.Add(newrow3)

            newrow4("wdid") = Trim(Dimensions.StrID(CurrentStructureIndex))
            newrow4("year") = dt.Rows(yr)(0)
            newrow4("gwmode") = dt.Rows(yr).Item("gwmode")

            Dt4.Rows.Add(newrow4)

        Next yr

        ' The CreateIPYFileFromTargetDataset function will handle the file replacement, copying old file to make a backup first if requested.
        ' Copy the necessary IPY records to the target IPY tables.
        PublicFunctions.CopyIPYCopiedRecordsFromSourceToTargetDataset()
        ' Copies the edited source tables into the target dataset, from which
        ' CreateIPYFileFromTargetDataset writes the file. The header line passed to it records the
        ' current time and My.User.Name.
        PublicFunctions.CopyIPYDataFromSourceToTargetDataset()
        PublicFunctions.CreateIPYFileFromTargetDataset(ipyfile, "# Modified (updated acreage & gwmode data) by the StateCU GUI on: " & DateTime.Now & " by user: " & My.User.Name)

    End Sub

    ''' <summary>
    ''' Runs for mnuExit and for any other close. If the user answers Yes and the data is invalid,
    ''' the close is cancelled and the form stays open; otherwise dt is cleared and the loading form
    ''' is closed.
    ''' </summary>
    Private Sub frmIPY2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' CancelEdit ends the edit of a cell still in edit mode and keeps its stored value, so text
        ' typed but not committed is dropped before the dirty check and is never saved.
        dgv_data.CancelEdit()

        Dim result As DialogResult

        ' If it is dirty, ask the user if changes should be saved;
        ' the changes are saved only if the check for valid data passes.
        If (dirty_flag = True) Then
            result = MessageBox.Show( _
                "Some values have been changed.  Do you want to save the changes before exiting?", _
                "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If (result = Windows.Forms.DialogResult.Yes) Then
                'User chose the "Yes" button.

                If check_the_grid_values() = True Then
                    ' Saving on close skips EndEdit; only values already committed to dt are
                    ' written.
                    save()
                Else
                    ' Cancelling keeps the form open with check_the_grid_values' bad cell
                    ' selected. Returning here also skips clearing dt, so the edits remain for
                    ' correction.
                    eventArgs.Cancel = True
                    Exit Sub
                End If
            Else
                ' User chose the "No" button - continue exiting.
            End If
        End If
        ' dt is cleared only once the close is going ahead.
        If (Not IsNothing(dt)) Then dt.Clear()

        ' These will close if they were open.
        LoadingData.Cursor = Cursors.Default : LoadingData.Close()
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim CloseReason As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Goes through FormClosing, so the dirty check and save prompt run for this menu item too.
    ''' </summary>
    Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid's default error dialog. This message shows instead when a
    ''' commit threw.
    ''' </summary>
    Private Sub dataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv_data.DataError

        ' Only a commit failure that carries an exception shows this message. Because the event is
        ' handled, other data errors show nothing.
        If e.Exception IsNot Nothing AndAlso e.Context = DataGridViewDataErrorContexts.Commit Then _
            MessageBox.Show("Invalid cell entry.  Please enter a number or press 'Esc' to undo cell edits.")

    End Sub

    ''' <summary>
    ''' Clears the row error text once a cell passes validation; a cell whose validation was
    ''' cancelled never reaches this handler.
    ''' </summary>
    Private Sub CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_data.CellValidated

        dgv_data.Rows(e.RowIndex).ErrorText = Nothing

    End Sub


    ''' <summary>
    ''' Runs on every stored cell change once dgv_ready is True, which keeps the colors, the totals
    ''' and dirty_flag in step with typed edits.
    ''' </summary>
    Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_data.CellValueChanged
        If Not dgv_ready Then
            Exit Sub
        End If
        ' Columns 0, 5 and 6 are skipped: year is read-only and the totals are derived.
        ' update_totals writes column 5, so handling that column here would re-enter this handler
        ' for every row.
        Select Case e.ColumnIndex
            Case 0, 5, 6
            Case Else
                ' Recolors the whole grid on each edit, but refreshes the totals only when every
                ' cell passes. Either way the form becomes dirty, and the edited cell's own style
                ' is reset to the grid default, which replaces the color grid_color just gave that
                ' cell.
                If Me.color_the_grid_values() = True Then
                    dirty_flag = True

                    update_totals()

                    ' Reset the cell style back to the default.
                    dgv_data.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_data.DefaultCellStyle)
                Else
                    dirty_flag = True
                    ' Reset the cell style back to the default.
                    dgv_data.Item(e.ColumnIndex, e.RowIndex).Style.ApplyStyle(dgv_data.DefaultCellStyle)
                End If
        End Select


    End Sub


    ''' <summary>
    ''' Recomputes column 5 for every row from the grid's four acreage cells, converting late-bound
    ''' into a Single; for example 10.5 + 0 + 20 + 4.5 = 35. The row index is a Short.
    ''' </summary>
    Private Sub update_totals()
        Dim row_index As Short
        Dim total As Single
        With dgv_data
            For row_index = 0 To .Rows.Count - 1
                total = 0
                total += .Item("sw_flood_acreage", row_index).Value
                total += .Item("sw_sprinkler_acreage", row_index).Value
                total += .Item("sw_gw_flood_acreage", row_index).Value
                total += .Item("sw_gw_sprinkler_acreage", row_index).Value
                .Item("total_ipy_file_acreage", row_index).Value = total
            Next row_index
        End With
    End Sub


    ''' <summary>
    ''' Checks the text being committed, chosen by column. A failed check cancels the event, so the
    ''' cell stays in edit mode. Columns 0, 5 and 6 are not checked, and nothing is checked while
    ''' dgv_ready is False.
    ''' </summary>
    Private Sub dataGridView1_CellValidating(ByVal sender As Object, _
    ByVal e As DataGridViewCellValidatingEventArgs) _
    Handles dgv_data.CellValidating
        If Not dgv_ready Then
            Exit Sub
        End If
        Select Case e.ColumnIndex
            Case 0, 5, 6
            Case 1, 2, 3, 4
                CheckAcreage(e)
            Case 7
                CheckPumping(e)
            Case 8
                CheckGWMode(e)
        End Select
    End Sub

    ''' <summary>
    ''' Colors every checked cell through grid_color and shows Label3 only when some cell fails; it
    ''' returns True only for a fully valid grid.
    ''' </summary>
    Private Function color_the_grid_values() As Boolean
        If grid_color(dgv_data) Then
            Label3.Visible = False
            Return True
        Else
            Label3.Visible = True
            Return False
        End If
    End Function

    ''' <summary>
    ''' Gate used before charting and saving. When grid_color finds any failing cell, grid_check
    ''' finds the first one in row-then-column order, a message is shown and that cell becomes
    ''' current so the user lands on it.
    ''' </summary>
    Private Function check_the_grid_values() As Boolean

        Dim bad_cell As DataGridViewCell

        If grid_color(dgv_data) = True Then
            'This data grid is complete.
            Label3.Visible = False
            Return True
        Else

            ' If grid_check returns Nothing, the function returns True even though grid_color
            ' reported a failure.
            bad_cell = grid_check(dgv_data)

            If bad_cell Is Nothing Then
                ' Nothing was flagged by the grid_check() function.
                Label3.Visible = False
                Return True
            Else
                Label3.Visible = True
                MsgBox("Please enter a valid value for the selected cell.")

                With dgv_data
                    .Focus()
                    ' Setting CurrentCell after Focus moves the grid to the failing cell and
                    ' selects it.
                    .CurrentCell = bad_cell
                End With

                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Scans rows from top to bottom and columns from left to right. It returns the first cell
    ''' whose formatted text is empty, does not parse, or is outside its column's range, or Nothing
    ''' when all pass. Its per-column rules are the same as grid_color's.
    ''' </summary>
    Private Function grid_check(ByRef dgv As DataGridView) As DataGridViewCell

        Dim row_index, column_index As Short
        Dim temp_cell As DataGridViewCell
        Dim entry As String
        Dim single_value As Single
        Dim entry1 As String
        Dim single_value1 As Single
        Dim entry2 As String
        Dim single_value2 As Integer

        With dgv
            For row_index = 0 To .Rows.Count - 1
                For column_index = 0 To .Columns.Count - 1
                    temp_cell = dgv.Item(column_index, row_index)
                    Select Case temp_cell.ColumnIndex
                        Case 0
                            'Nothing to do here - don't edit year.
                        Case 1 To 4
                            entry = Trim(temp_cell.FormattedValue.ToString())
                            If entry = "" Then
                                Return temp_cell
                            ElseIf Single.TryParse(entry, single_value) Then
                                If check_acreage_value(single_value) = False Then
                                    Return temp_cell
                                End If
                            Else
                                Return temp_cell
                            End If
                        Case 5, 6
                            'Nothing to do here - don't edit total - 5 is ipy, 6 is cds.
                        Case 7
                            entry1 = Trim(temp_cell.FormattedValue.ToString())
                            If entry1 = "" Then
                                Return temp_cell
                            ElseIf Single.TryParse(entry1, single_value1) Then
                                If check_pumping_value(single_value1) = False Then
                                    Return temp_cell
                                End If
                            Else
                                Return temp_cell
                            End If
                        Case 8
                            entry2 = Trim(temp_cell.FormattedValue.ToString())
                            If entry2 = "" Then
                                Return temp_cell
                            ElseIf Integer.TryParse(entry2, single_value2) Then
                                If check_gwmode_value(single_value2) = False Then
                                    Return temp_cell
                                End If
                            Else
                                Return temp_cell
                            End If
                    End Select
                Next column_index
            Next row_index
        End With

        Return Nothing

    End Function

    ''' <summary>
    ''' Unlike grid_check, it visits every cell without stopping and returns True only if none
    ''' failed. Passing cells get black text, and failing cells get red text on PaleGoldenrod, also
    ''' red when selected.
    ''' </summary>
    Private Function grid_color(ByRef dgv As DataGridView) As Boolean

        Dim complete As Boolean = True

        Dim goodCellStyle As New DataGridViewCellStyle
        ' Both styles start as clones of the grid's default style, so only the colors set below
        ' differ from it when ApplyStyle copies them onto each cell.
        goodCellStyle = dgv.DefaultCellStyle.Clone
        goodCellStyle.ForeColor = Color.Black

        Dim badCellStyle As New DataGridViewCellStyle
        badCellStyle = dgv.DefaultCellStyle.Clone
        badCellStyle.ForeColor = Color.Red
        badCellStyle.BackColor = Color.PaleGoldenrod
        badCellStyle.SelectionForeColor = Color.Red

        Dim row_index, column_index As Short
        Dim temp_cell As DataGridViewCell
        Dim entry As String
        Dim single_value As Single
        Dim entry1 As String
        Dim single_value1 As Single
        Dim entry2 As String
        Dim single_value2 As Integer

        With dgv
            For row_index = 0 To .Rows.Count - 1
                For column_index = 0 To .Columns.Count - 1
                    temp_cell = dgv.Item(column_index, row_index)
                    Select Case temp_cell.ColumnIndex
                        Case 0
                            'Do nothing - don't edit year.
                        Case 1 To 4
                            entry = Trim(temp_cell.FormattedValue.ToString())
                            If entry = "" Then
                                temp_cell.Style.ApplyStyle(badCellStyle)
                                complete = False
                            ElseIf Single.TryParse(entry, single_value) Then
                                If check_acreage_value(single_value) Then
                                    temp_cell.Style.ApplyStyle(goodCellStyle)
                                Else
                                    temp_cell.Style.ApplyStyle(badCellStyle)
                                    complete = False
                                End If
                            Else
                                temp_cell.Style.ApplyStyle(badCellStyle)
                                complete = False
                            End If
                        Case 5, 6
                            'Do nothing - don't edit total.
                        Case 7
                            entry1 = Trim(temp_cell.FormattedValue.ToString())
                            If entry1 = "" Then
                                temp_cell.Style.ApplyStyle(badCellStyle)
                                complete = False
                            ElseIf Single.TryParse(entry1, single_value1) Then
                                If check_pumping_value(single_value1) Then
                                    temp_cell.Style.ApplyStyle(goodCellStyle)
                                Else
                                    temp_cell.Style.ApplyStyle(badCellStyle)
                                    complete = False
                                End If
                            Else
                                temp_cell.Style.ApplyStyle(badCellStyle)
                                complete = False
                            End If
                        Case 8
                            entry2 = Trim(temp_cell.FormattedValue.ToString())
                            If entry2 = "" Then
                                temp_cell.Style.ApplyStyle(badCellStyle)
                                complete = False
                            ElseIf Integer.TryParse(entry2, single_value2) Then
                                If check_gwmode_value(single_value2) Then
                                    temp_cell.Style.ApplyStyle(goodCellStyle)
                                Else
                                    temp_cell.Style.ApplyStyle(badCellStyle)
                                    complete = False
                                End If
                            Else
                                temp_cell.Style.ApplyStyle(badCellStyle)
                                complete = False
                            End If
                    End Select
                Next column_index
            Next row_index
        End With

        ' False if any checked cell failed; the year and total columns never affect the result.
        Return complete

    End Function

    ''' <summary>
    ''' Checks the text being committed for an acreage cell. Empty text, non-numeric text and
    ''' numbers outside 0 to 200,000 each get their own message and cancel the edit; for example -5
    ''' parses but fails the range test.
    ''' </summary>
    Private Sub CheckAcreage(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim single_value As Single = 0
        ' Here FormattedValue is the edit text the user typed, not the value stored in dt.
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter an acreage value", newValue)
        Else
            If Single.TryParse(newValue.FormattedValue.ToString(), single_value) Then
                If check_acreage_value(single_value) = False Then
                    NotifyUserAndForceRedo("An acreage must be a number between 0 and 200,000", newValue)
                End If
            Else
                NotifyUserAndForceRedo("An acreage must be a number", newValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inclusive range test: 0 and 200,000 pass, while 200,000.5 and -0.01 fail. 2 * 10 ^ 5
    ''' evaluates to the Double 200000.
    ''' </summary>
    Private Function check_acreage_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            Case 0 To 2 * 10 ^ 5
                Return True
            Case Else
                Return False
        End Select
    End Function


    ''' <summary>
    ''' Same pattern as CheckAcreage for column 7, using the 0 to 100,000 range and messages that
    ''' name the pumping value.
    ''' </summary>
    Private Sub CheckPumping(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim single_value As Single = 0
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a monthly max pumping value", newValue)
        Else
            If Single.TryParse(newValue.FormattedValue.ToString(), single_value) Then
                If check_pumping_value(single_value) = False Then
                    NotifyUserAndForceRedo("A monthly max pumping value must be a number between 0 and 100,000 (AF)", newValue)
                End If
            Else
                NotifyUserAndForceRedo("A monthly max pumping value must be a number", newValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inclusive range test: 100,000 passes and 100,001 fails.
    ''' </summary>
    Private Function check_pumping_value(ByVal single_value As Single) As Boolean
        Select Case single_value
            Case 0 To 10 ^ 5
                Return True
            Case Else
                Return False
        End Select
    End Function


    ''' <summary>
    ''' Non-integer text and integers outside 1 to 3 get the same message; for example 4 parses but
    ''' fails the range test, and 1.0 fails to parse.
    ''' </summary>
    Private Sub CheckGWMode(ByVal newValue As DataGridViewCellValidatingEventArgs)
        Dim int_value As Integer = 0
        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) = True Then
            NotifyUserAndForceRedo("Please enter a gw mode value (1, 2, or 3)", newValue)
        Else
            If Integer.TryParse(newValue.FormattedValue.ToString(), int_value) Then
                If check_gwmode_value(int_value) = False Then
                    NotifyUserAndForceRedo("A gw mode value must be an integer (1, 2, or 3)", newValue)
                End If
            Else
                NotifyUserAndForceRedo("A gw mode value must be an integer (1, 2, or 3)", newValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only 1, 2 and 3 are accepted; 0 and negative values fail.
    ''' </summary>
    Private Function check_gwmode_value(ByVal integer_value As Integer) As Boolean
        Select Case integer_value
            Case 1, 2, 3
                Return True
            Case Else
                Return False
        End Select
    End Function


    ''' <summary>
    ''' Shows the message and then cancels validation, which keeps the cell in edit mode with focus
    ''' until a valid value is entered or Esc undoes the edit.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        newValue.Cancel = True
    End Sub

End Class
