' Loads fixed-width structure and climate station text files into the source dataset, builds a
' one-parcel default record in the target dataset, and edits DataGridView selections through the
' clipboard, an add-value prompt and a scale prompt. The climate station reader must run before
' intLoadDefaultParcelRecord, which copies latitude, elevation and station_index from the 62nd
' loaded station. intReadSTRFileFixedWidth switches its field widths between a structure layout
' and a climate link layout as it reads, and stores its structure count in the shared
' iSTRStructureCount. The shift and scale routines skip read-only cells and leave cells holding
' -999 unchanged, and the constrained shift checks all selected cells before it changes any.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Module PublicFunctions

    ''' <summary>
    ''' Builds one default parcel with structure_index 1, plus one crop row, one climate link row,
    ''' one efficiency row and one irrigation row, each keyed to structure_index 1 so that they join
    ''' to that single structures row.
    ''' </summary>
    Public Function intLoadDefaultParcelRecord() As Integer
        Dim ParcelRow As System.Data.DataRow
        ' The crop, link, efficiency and irrigation tables are cleared with structures and
        ' climate_stations, so each call leaves one parcel row in each of them. No return value is
        ' assigned, so the result is always 0.
        StateCUTargetDataSet.Tables("structures").Clear()
        StateCUTargetDataSet.Tables("climate_stations").Clear()
        StateCUTargetDataSet.Tables("structures_to_crops").Clear()
        StateCUTargetDataSet.Tables("structures_to_climate_stations").Clear()
        StateCUTargetDataSet.Tables("structures_efficiency").Clear()
        StateCUTargetDataSet.Tables("structures_irrigation_method").Clear()
        ParcelRow = StateCUTargetDataSet.Tables("structures").NewRow()
        With ParcelRow
            .Item("structure_index") = 1
            .Item("wdid") = "Parcel_ID"
            ' Rows(61) is a zero-based position, so the climate station file must have loaded at
            ' least 62 stations or this throws. The link row below takes that row's station_index.
            .Item("latitude") = StateCUSourceDataSet.Tables("climate_stations").Rows(61).Item("latitude")
            .Item("elevation") = StateCUSourceDataSet.Tables("climate_stations").Rows(61).Item("elevation")
            .Item("region1") = "Parcel_County"
            .Item("region2") = "Parcel_HUC_Code"
            .Item("name") = "Parcel_Name"
            .Item("crop_index") = 1
            .Item("climate_station_count") = 1
        End With
        StateCUTargetDataSet.Tables("structures").Rows.Add(ParcelRow)

        ' Year 0 is used here and in the efficiency and irrigation rows below, so all three rows
        ' carry the same year key.
        ParcelRow = StateCUTargetDataSet.Tables("structures_to_crops").NewRow()
        With ParcelRow
            .Item("structure_index") = 1
            .Item("crop_index") = 1
            .Item("year") = 0
            ' DefaultParcelCropAcreage is shared module state, read at the moment of the call, so
            ' changing it later does not change a row that already exists.
            .Item("acreage") = DefaultParcelCropAcreage
        End With
        StateCUTargetDataSet.Tables("structures_to_crops").Rows.Add(ParcelRow)

        ParcelRow = StateCUTargetDataSet.Tables("structures_to_climate_stations").NewRow()
        With ParcelRow
            .Item("structure_index") = 1
            ' When intReadCLIFileFixedWidth filled the station table, station_index is the 1-based
            ' count of data lines, so this row's index is 62.
            .Item("station_index") = StateCUSourceDataSet.Tables("climate_stations").Rows(61).Item("station_index")
            ' Both weights are 1, so the single linked station supplies all of the temperature and
            ' precipitation. The adjustments 0 and 1 match the defaults the structure reader uses
            ' for a blank adjustment field.
            .Item("temp_weight") = 1.0#
            .Item("precip_weight") = 1.0#
            .Item("temp_adj") = 0.0#
            .Item("precip_adj") = 1.0#
        End With
        StateCUTargetDataSet.Tables("structures_to_climate_stations").Rows.Add(ParcelRow)

        ParcelRow = StateCUTargetDataSet.Tables("structures_efficiency").NewRow()
        With ParcelRow
            .Item("structure_index") = 1
            .Item("year") = 0
            .Item("canal_efficiency") = 0.8#
            .Item("flood_efficiency") = 0.6#
            .Item("sprinkler_efficiency") = 0.8#
        End With
        StateCUTargetDataSet.Tables("structures_efficiency").Rows.Add(ParcelRow)

        ParcelRow = StateCUTargetDataSet.Tables("structures_irrigation_method").NewRow()
        With ParcelRow
            .Item("structure_index") = 1
            .Item("year") = 0
            ' Only the surface-water flood field is nonzero. The three other irrigation fields are
            ' 0.
            .Item("sw_flood_acreage") = 1.0#
            .Item("sw_sprinkler_acreage") = 0.0#
            .Item("sw_gw_flood_acreage") = 0.0#
            .Item("sw_gw_sprinkler_acreage") = 0.0#
        End With
        StateCUTargetDataSet.Tables("structures_irrigation_method").Rows.Add(ParcelRow)

    End Function
    ''' <summary>
    ''' Returns the number of structure lines read. A missing file returns 0.
    ''' </summary>
    Public Function intReadSTRFileFixedWidth(ByRef strFileName As String) As Integer
        Dim LineCount, StructCount, ClimateStationCount As Integer
        Dim FileExists As Boolean
        Dim FileInfo As System.IO.FileInfo
        FileInfo = New System.IO.FileInfo(strFileName)
        FileExists = FileInfo.Exists
        LineCount = 0
        StructCount = 0
        ClimateStationCount = 0

        Dim WDID As String = ""
        Dim ClimateStationID As String
        Dim sdr As System.Data.DataRow
        Dim ltr() As String
        Dim UpperLimitCount As Integer
        Dim currentToken As Integer
        Dim strAdjustments As String
        ClimateStationID = ""
        strAdjustments = ""

        ' The source tables are cleared only inside this branch, so a missing file leaves any
        ' earlier structure data in place.
        If FileExists = True Then
            StructCount = 0
            Using FileReader As New FileIO.TextFieldParser(strFileName)
                With FileReader
                    .TextFieldType = FileIO.FieldType.FixedWidth
                    Dim isStructLine As Boolean = True
                    ' This is the structure-line layout of ten fields. Fields 3 and 6 are
                    ' two-character gaps that are never stored.
                    FileReader.SetFieldWidths(New Integer() {12, 6, 9, 2, 20, 8, 2, 24, 4, 8})
                    StateCUSourceDataSet.Tables("structures").Clear()
                    StateCUSourceDataSet.Tables("structures_to_climate_stations").Clear()

                    While Not FileReader.EndOfData
                        Try
                            Dim CurrentFields As String() = FileReader.ReadFields()
                            ' A line whose first character is # is skipped without counting, so it
                            ' does not shift structure_index.
                            If VB.Left(CurrentFields(0), 1) = "#" Then
                                'do nothing - comment line
                            Else
                                LineCount = LineCount + 1
                                If isStructLine = True Then
                                    StructCount = StructCount + 1
                                    sdr = StateCUSourceDataSet.Tables("structures").NewRow
                                    'analyze the line to get data
                                    sdr.Item("structure_index") = StructCount
                                    sdr.Item("wdid") = CurrentFields(0)
                                    sdr.Item("latitude") = Val(CurrentFields(1))
                                    sdr.Item("elevation") = Val(CurrentFields(2))
                                    sdr.Item("region1") = CurrentFields(4)
                                    sdr.Item("region2") = CurrentFields(5)
                                    sdr.Item("name") = CurrentFields(7)
                                    ' This count sets how many climate link lines the parser
                                    ' expects after this structure line.
                                    sdr.Item("climate_station_count") = Val(CurrentFields(8))
                                    sdr.Item("avail_water_content") = Val(CurrentFields(9))
                                    StateCUSourceDataSet.Tables("structures").Rows.Add(sdr)
                                    ' A structure with no links is followed by the next structure.
                                    If sdr.Item("climate_station_count") > 0 Then
                                        With FileReader
                                            ' A width of -1 lets the last field take the rest of
                                            ' the line, so the adjustment text can hold any number
                                            ' of tokens.
                                            FileReader.SetFieldWidths(New Integer() {12, 6, 9, -1})
                                        End With
                                        isStructLine = False
                                    End If
                                    ' The link counter restarts for each structure, so link lines
                                    ' are matched only against the structure just read.
                                    ClimateStationCount = 0
                                Else
                                    ClimateStationCount = ClimateStationCount + 1
                                    sdr = StateCUSourceDataSet.Tables("structures_to_climate_stations").NewRow
                                    'analyze the climate link line to get data
                                    sdr.Item("structure_index") = StructCount
                                    ' The station ID text is passed to GetClimateStationIndex,
                                    ' which returns 1 for any ID.
                                    sdr.Item("climate_station_index") = GetClimateStationIndex(CurrentFields(0))
                                    sdr.Item("temp_weight") = Val(CurrentFields(1))
                                    sdr.Item("precip_weight") = Val(CurrentFields(2))
                                    strAdjustments = CurrentFields(3)
                                    If Trim(strAdjustments) = "" Then
                                        sdr.Item("temp_adj") = 0.0#
                                        sdr.Item("precip_adj") = 1.0#
                                    Else
                                        'Split the tokens in the adjustment string
                                        ltr = Split(strAdjustments, " ")
                                        ' Split on single spaces gives empty tokens wherever
                                        ' spaces repeat, and this loop packs the non-empty ones to
                                        ' the front. For example " 1.5  0.9" splits to "", "1.5",
                                        ' "", "0.9", packs to "1.5", "0.9" with UpperLimitCount 1,
                                        ' and stores temp_adj 1.5 and precip_adj 0.9.
                                        UpperLimitCount = -1
                                        For currentToken = 0 To ltr.Length - 1 Step 1
                                            If ltr(currentToken) = "" Then
                                            Else
                                                'valid token, increment the UpperLimitCount
                                                UpperLimitCount = UpperLimitCount + 1
                                                'ensure that the count is matched in the ltr array
                                                ltr(UpperLimitCount) = ltr(currentToken)
                                            End If
                                        Next currentToken
                                        'Redimension the array to shorten it for the number of tokens that are valid
                                        ReDim Preserve ltr(UpperLimitCount)
                                        'store in the dataset
                                        If UpperLimitCount > 0 Then
                                            ' At least two tokens are needed to use the file's
                                            ' values. A single token falls back to the defaults,
                                            ' and tokens after the second are ignored.
                                            sdr.Item("temp_adj") = Val(ltr(0))
                                            sdr.Item("precip_adj") = Val(ltr(1))
                                        Else
                                            sdr.Item("temp_adj") = 0.0#
                                            sdr.Item("precip_adj") = 1.0#
                                        End If
                                    End If
                                    StateCUSourceDataSet.Tables("structures_to_climate_stations").Rows.Add(sdr)
                                    ' The last structures row is the structure these links follow.
                                    ' With a count of 2, the second link line makes
                                    ' ClimateStationCount 2, and the widths go back to the
                                    ' structure layout for the next line.
                                    If ClimateStationCount = StateCUSourceDataSet.Tables("structures").Rows(StateCUSourceDataSet.Tables("structures").Rows.Count - 1).Item("climate_station_count") Then
                                        'set up to read the next structure
                                        isStructLine = True
                                        With FileReader
                                            FileReader.SetFieldWidths(New Integer() {12, 6, 9, 2, 20, 8, 2, 24, 4, 8})
                                        End With
                                    End If
                                End If
                            End If
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            ' A malformed line is skipped and reading goes on. Before the first
                            ' data line is counted, such a line is skipped without a message.
                            If LineCount > 0 Then
                                MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                            End If
                        End Try
                    End While
                End With
            End Using
            ' The count is kept in the shared iSTRStructureCount as well as returned.
            iSTRStructureCount = StructCount
            intReadSTRFileFixedWidth = iSTRStructureCount
        Else
            intReadSTRFileFixedWidth = 0
        End If

    End Function

    ''' <summary>
    ''' Reads one station per non-comment line and numbers station_index by the 1-based order of
    ''' data lines. Returns the number of stations read, or 0 when the file does not exist.
    ''' </summary>
    Public Function intReadCLIFileFixedWidth(ByRef strFileName As String) As Integer
        Dim LineCount As Integer
        Dim FileExists As Boolean
        Dim FileInfo As System.IO.FileInfo
        FileInfo = New System.IO.FileInfo(strFileName)
        FileExists = FileInfo.Exists
        LineCount = 0

        If FileExists = True Then
            Using FileReader As New FileIO.TextFieldParser(strFileName)
                With FileReader
                    .TextFieldType = FileIO.FieldType.FixedWidth
                    ' These are the first eight widths of the structure layout. Fields 3 and 6 are
                    ' gaps that are not stored.
                    FileReader.SetFieldWidths(New Integer() {12, 6, 9, 2, 20, 8, 2, 24})
                    ' The table is cleared only when the file exists, so a missing file keeps the
                    ' stations already loaded.
                    StateCUSourceDataSet.Tables("climate_stations").Clear()
                    Dim sdr As System.Data.DataRow
                    While Not FileReader.EndOfData
                        Try
                            Dim CurrentFields As String() = FileReader.ReadFields()
                            If VB.Left(CurrentFields(0), 1) = "#" Then
                                'do nothing - comment line
                            Else
                                LineCount = LineCount + 1
                                sdr = StateCUSourceDataSet.Tables("climate_stations").NewRow
                                'analyze the line to get data
                                sdr.Item("station_index") = LineCount
                                sdr.Item("id") = CurrentFields(0)
                                ' As in the structure reader, Val gives 0 for blank or
                                ' non-numeric text, so such a line does not end the read.
                                sdr.Item("latitude") = Val(CurrentFields(1))
                                sdr.Item("elevation") = Val(CurrentFields(2))
                                sdr.Item("region1") = CurrentFields(4)
                                sdr.Item("region2") = CurrentFields(5)
                                sdr.Item("name") = CurrentFields(7)
                                StateCUSourceDataSet.Tables("climate_stations").Rows.Add(sdr)
                            End If
                        Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                            If LineCount > 0 Then
                                ' The line is skipped and the read goes on. A bad line before the
                                ' first counted station is skipped without a message.
                                MsgBox("Climate Station file line " & ex.Message & "is not valid and will be skipped.")
                            End If
                        End Try
                    End While
                End With
            End Using
            ' Comment lines and skipped malformed lines are not counted, so the result equals the
            ' highest station_index given.
            intReadCLIFileFixedWidth = LineCount
        Else
            intReadCLIFileFixedWidth = 0
        End If

    End Function

    ''' <summary>
    ''' Returns 1 whatever ID is passed, so every link row read by intReadSTRFileFixedWidth gets
    ''' climate_station_index 1.
    ''' </summary>
    Public Function GetClimateStationIndex(ByRef ClimateStationID As String) As Integer
        'place holder
        GetClimateStationIndex = 1
    End Function
    ''' <summary>
    ''' Puts the grid's clipboard content for its current selection on the system clipboard.
    ''' </summary>
    Public Sub copyToClipboard(ByRef DGVObject As DataGridView)
        Dim objDataObject As IDataObject = DGVObject.GetClipboardContent

        'information copied from www.codeproject.com/cs/miscctrl/autocompletecombobox.asp
        'and http://excelcross.com/dohcache/css_/js_/www.tek-tips.com/viewthread.cfm?qid=1082934.htm
        'and http://www.codeproject.com/KB/trace/DataGridView_CopyPaste.aspx
        If objDataObject Is Nothing = True Then
            ' When the grid returns no content object, the clipboard is left as it was.
            Exit Sub
        End If

        Clipboard.SetDataObject(objDataObject)

    End Sub
    ''' <summary>
    ''' Returns the lowest column index among the selected cells, or -1 when none are selected.
    ''' </summary>
    Public Function dgv_selected_column_min(ByRef DGVObject As DataGridView) As Integer

        Select Case DGVObject.SelectedCells.Count
            Case 0
                dgv_selected_column_min = -1
            Case 1
                dgv_selected_column_min = DGVObject.SelectedCells(0).ColumnIndex
            Case Else
                ' 99999 is a start value that any real column index is below. For example, cells
                ' in columns 3, 1 and 4 give 1.
                Dim outmin As Integer = 99999
                Dim objCell As DataGridViewCell
                For Each objCell In DGVObject.SelectedCells
                    If objCell.ColumnIndex < outmin Then
                        outmin = objCell.ColumnIndex
                    End If
                Next objCell
                dgv_selected_column_min = outmin
        End Select
    End Function
    ''' <summary>
    ''' Returns the highest column index among the selected cells, or -1 when none are selected.
    ''' </summary>
    Public Function dgv_selected_column_max(ByRef DGVObject As DataGridView) As Integer

        Select Case DGVObject.SelectedCells.Count
            Case 0
                dgv_selected_column_max = -1
            Case 1
                dgv_selected_column_max = DGVObject.SelectedCells(0).ColumnIndex
            Case Else
                ' -99999 is a start value that any column index is above. For example, cells in
                ' columns 3, 1 and 4 give 4.
                Dim outmax As Integer = -99999
                Dim objCell As DataGridViewCell
                For Each objCell In DGVObject.SelectedCells
                    If objCell.ColumnIndex > outmax Then
                        outmax = objCell.ColumnIndex
                    End If
                Next objCell
                dgv_selected_column_max = outmax
        End Select
    End Function
    ''' <summary>
    ''' Returns 0 when the clipboard holds no CSV data. Otherwise it passes the clipboard object to
    ''' intPasteCSVObjectIntoDataGridView and returns that routine's result.
    ''' </summary>
    Public Function pasteFromClipboardCSV(ByRef DGVObject As DataGridView) As Integer
        If Clipboard.ContainsData(DataFormats.CommaSeparatedValue) Then
            'information copied from www.codeproject.com/cs/miscctrl/autocompletecombobox.asp
            'and http://excelcross.com/dohcache/css_/js_/www.tek-tips.com/viewthread.cfm?qid=1082934.htm
            'and http://www.codeproject.com/KB/trace/DataGridView_CopyPaste.aspx
            Dim objDataObject As IDataObject = Clipboard.GetDataObject
            pasteFromClipboardCSV = intPasteCSVObjectIntoDataGridView(objDataObject, DGVObject)
        Else
            pasteFromClipboardCSV = 0
        End If
        'Excel paste example: http://social.msdn.microsoft.com/Forums/en-US/vbgeneral/thread/bf283b74-926e-4e36-a5e9-5e569cf487d5
    End Function
    ''' <summary>
    ''' Same as pasteFromClipboardCSV, but it passes the value bounds to the constrained paste
    ''' routine and returns 0 when no CSV data is on the clipboard.
    ''' </summary>
    Public Function pasteFromClipboardCSVConstrained(ByRef DGVObject As DataGridView, ByVal minimum_value As Single, ByVal maximum_value As Single) As Integer

        'perform all pasting operations from CSV formatted data

        If Clipboard.ContainsData(DataFormats.CommaSeparatedValue) Then
            'information copied from www.codeproject.com/cs/miscctrl/autocompletecombobox.asp
            'and http://excelcross.com/dohcache/css_/js_/www.tek-tips.com/viewthread.cfm?qid=1082934.htm
            'and http://www.codeproject.com/KB/trace/DataGridView_CopyPaste.aspx
            Dim objDataObject As IDataObject = Clipboard.GetDataObject
            pasteFromClipboardCSVConstrained = intPasteCSVObjectIntoDataGridViewConstrained(objDataObject, DGVObject, minimum_value, maximum_value)
        Else
            pasteFromClipboardCSVConstrained = 0
        End If
        'Excel paste example: http://social.msdn.microsoft.com/Forums/en-US/vbgeneral/thread/bf283b74-926e-4e36-a5e9-5e569cf487d5

    End Function
    ''' <summary>
    ''' Same pattern, passing the bounds to the no-missing paste routine and returning 0 when the
    ''' clipboard has no CSV data.
    ''' </summary>
    Public Function pasteFromClipboardCSVConstrainedNoMissing(ByRef DGVObject As DataGridView, ByVal minimum_value As Single, ByVal maximum_value As Single) As Integer

        'perform all pasting operations from CSV formatted data

        If Clipboard.ContainsData(DataFormats.CommaSeparatedValue) Then
            'information copied from www.codeproject.com/cs/miscctrl/autocompletecombobox.asp
            'and http://excelcross.com/dohcache/css_/js_/www.tek-tips.com/viewthread.cfm?qid=1082934.htm
            'and http://www.codeproject.com/KB/trace/DataGridView_CopyPaste.aspx
            Dim objDataObject As IDataObject = Clipboard.GetDataObject
            pasteFromClipboardCSVConstrainedNoMissing = intPasteCSVObjectIntoDataGridViewConstrainedNoMissing(objDataObject, DGVObject, minimum_value, maximum_value)
        Else
            pasteFromClipboardCSVConstrainedNoMissing = 0
        End If
        'Excel paste example: http://social.msdn.microsoft.com/Forums/en-US/vbgeneral/thread/bf283b74-926e-4e36-a5e9-5e569cf487d5

    End Function
    ''' <summary>
    ''' The integer version of the no-missing paste, which passes Integer bounds and returns 0 when
    ''' no CSV data is on the clipboard.
    ''' </summary>
    Public Function pasteFromClipboardCSVConstrainedNoMissingInteger(ByRef DGVObject As DataGridView, ByVal minimum_value As Integer, ByVal maximum_value As Integer) As Integer

        If Clipboard.ContainsData(DataFormats.CommaSeparatedValue) Then
            'perform all pasting operations from CSV formatted data
            Dim objDataObject As IDataObject = Clipboard.GetDataObject
            pasteFromClipboardCSVConstrainedNoMissingInteger = intPasteCSVObjectIntoDataGridViewConstrainedNoMissingInteger(objDataObject, DGVObject, minimum_value, maximum_value)
        Else
            pasteFromClipboardCSVConstrainedNoMissingInteger = 0
        End If

    End Function
    ''' <summary>
    ''' Asks for an amount and adds it to each selected editable cell. An amount outside -100000 to
    ''' 100000, or one that is not numeric, stops the sub with a message before any cell changes.
    ''' </summary>
    Public Sub ShiftDataGridViewSelection(ByRef DGVObject As DataGridView)
        Dim cell As DataGridViewCell
        Dim ShiftAmount As Single
        Dim ShiftString As String = ""

        ' The sub exits here before the prompt, so the user is never asked for an amount when
        ' nothing is selected.
        If DGVObject.SelectedCells Is Nothing OrElse DGVObject.SelectedCells.Count = 0 Then
            'No range is selected
            MyMsgBoxPrompt = "Warning:  No cell(s) selected.  Please select one or more cells to adjust."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Add Value"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If

        ' InputBox returns an empty string on Cancel, so Cancel and blank input both end the sub
        ' without a message.
        ShiftString = Trim(InputBox("Enter a numeric value to add to the cells:", "StateCU - Add Value", "0.0"))

        If ShiftString = "" Then
            Exit Sub
        End If

        If Single.TryParse(ShiftString, ShiftAmount) Then
            Select Case ShiftAmount
                ' The bounds are inclusive: exactly -100000 or 100000 is accepted.
                Case Is < -100000
                    MyMsgBoxPrompt = "Error:  Added value can not be less than -100000"
                    MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle)
                    MyMsgBoxTitle = "StateCU - Add Value"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
                Case Is > 100000
                    MyMsgBoxPrompt = "Error:  Added value can not be greater than 100000"
                    MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle)
                    MyMsgBoxTitle = "StateCU - Add Value"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
            End Select
            ' Cells are changed one at a time with no bounds check on the results.
            For Each cell In DGVObject.SelectedCells
                With cell
                    If .ReadOnly Then
                        'do nothing
                    Else
                        ' Cells holding -999 are left unchanged. An empty cell, or any other
                        ' cell text that Val can't read, counts as 0, so the result is just the
                        ' shift amount.
                        If Val(If(IsDBNull(.Value), "", .Value)) = -999.0# Then
                            'do nothing
                        Else
                            .Value = Val(If(IsDBNull(.Value), "", .Value)) + ShiftAmount
                        End If
                    End If
                End With
            Next
        Else
            MyMsgBoxPrompt = "Error:  Added value must be a numeric value."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Add Value"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Adds an amount to each selected editable cell only when every parsable value stays within
    ''' minimum_value to maximum_value, and returns the number of cells changed. Every early exit
    ''' returns 0.
    ''' </summary>
    Public Function ShiftDataGridViewSelectionConstrained(ByRef DGVObject As DataGridView, ByVal minimum_value As Single, ByVal maximum_value As Single, ByVal minimum_shift As Single, ByVal maximum_shift As Single) As Integer
        Dim cell As DataGridViewCell
        Dim ShiftAmount, CurrentValue, ShiftedValue As Single
        Dim ShiftString As String = ""
        ' AddedFlag counts the cells actually written and becomes the return value.
        Dim AddedFlag As Integer = 0

        If DGVObject.SelectedCells Is Nothing OrElse DGVObject.SelectedCells.Count = 0 Then
            'No range is selected
            MyMsgBoxPrompt = "Warning:  No cell(s) selected.  Please select one or more cells to adjust."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Add Value"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Function
        End If

        ShiftString = Trim(InputBox("Enter a numeric value to add to the cells:", "StateCU - Add Value", "0.0"))

        If ShiftString = "" Then
            Exit Function
        End If

        If Single.TryParse(ShiftString, ShiftAmount) Then
            Select Case ShiftAmount
                ' The shift bounds are inclusive, so an amount equal to minimum_shift or
                ' maximum_shift is accepted.
                Case Is < minimum_shift
                    MyMsgBoxPrompt = "Error:  Added value can not be less than " & minimum_shift
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
                    MyMsgBoxTitle = "StateCU - Add Value"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Function
                Case Is > maximum_shift
                    MyMsgBoxPrompt = "Error:  Added value can not be greater than " & maximum_shift
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
                    MyMsgBoxTitle = "StateCU - Add Value"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Function
            End Select
            ' The first pass only checks the cells. The second pass writes them, so either all
            ' eligible cells change or none do.
            Dim AdjustmentIsPossible As Boolean = True
            For Each cell In DGVObject.SelectedCells
                With cell
                    If .ReadOnly Then
                        'do nothing
                    Else
                        ' A cell whose value is missing or does not parse as a number is skipped
                        ' in both passes, so it never blocks the adjustment.
                        If .Value IsNot Nothing AndAlso Single.TryParse(.Value.ToString, CurrentValue) Then
                            Select Case CurrentValue
                                ' Case -999 is tested first, so -999 cells are left alone even
                                ' when -999 lies inside the valid range.
                                Case -999
                                ' For example, with range 0 to 100 and cells 50, 95 and -999, a
                                ' shift of 10 makes 105, so nothing changes. A shift of 5 changes
                                ' 50 and 95 to 55 and 100 and returns 2.
                                Case minimum_value To maximum_value
                                    ShiftedValue = CurrentValue + ShiftAmount
                                    Select Case ShiftedValue
                                        Case minimum_value To maximum_value
                                            'can shift the data
                                        Case Else
                                            AdjustmentIsPossible = False
                                    End Select
                                ' A parsable value already outside the range blocks the whole
                                ' adjustment, even though the shift itself would be in bounds.
                                Case Else
                                    'this will occur in any case of short_value, long_value, NA - outside the range of expected values
                                    AdjustmentIsPossible = False
                            End Select
                        End If
                    End If
                End With
            Next
            If AdjustmentIsPossible Then
                'carry out the adjustment
                For Each cell In DGVObject.SelectedCells
                    With cell
                        If .ReadOnly Then
                            'do nothing
                        Else
                            If .Value IsNot Nothing AndAlso Single.TryParse(.Value.ToString, CurrentValue) Then
                                Select Case CurrentValue
                                    Case -999
                                    ' The first pass already showed that every shifted value here
                                    ' is in range, so the inner case always matches.
                                    Case minimum_value To maximum_value
                                        ShiftedValue = CurrentValue + ShiftAmount
                                        Select Case ShiftedValue
                                            Case minimum_value To maximum_value
                                                'can shift the data
                                                AddedFlag = AddedFlag + 1
                                                .Value = ShiftedValue
                                        End Select
                                    Case Else
                                        'this will occur in any case of short_value, long_value, NA
                                End Select
                            End If
                        End If
                    End With
                Next
            Else
                ' The message gives the valid range, and the function returns 0 with no cell
                ' changed.
                MyMsgBoxPrompt = "Error:  Unable to adjust values because it would result in one or more invalid values.  Valid values are " & minimum_value & " to " & maximum_value & "."
                MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "StateCU - Add Value"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Function
            End If
        Else
            MyMsgBoxPrompt = "Error:  Added value must be a numeric value."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Add Value"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Function
        End If
        ' This is reached only after the write pass or a zero-count run. Every exit above leaves
        ' the result at 0.
        ShiftDataGridViewSelectionConstrained = AddedFlag
    End Function
    ''' <summary>
    ''' Asks for a factor from 0 to 100 and multiplies each selected editable cell by it. A factor
    ''' outside that range, or one that is not numeric, stops the sub before any cell changes.
    ''' </summary>
    Public Sub ScaleDataGridViewSelection(ByRef DGVObject As DataGridView)
        Dim cell As DataGridViewCell
        Dim ScaleAmount As Single
        Dim ScaleString As String = ""

        If DGVObject.SelectedCells Is Nothing OrElse DGVObject.SelectedCells.Count = 0 Then
            'No range is selected
            MyMsgBoxPrompt = "Warning:  No cell(s) selected.  Please select one or more cells to adjust."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Scale Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If

        ' Cancel or blank input gives an empty string, which ends the sub silently.
        ScaleString = Trim(InputBox("Enter a numeric scale factor:", "StateCU - Scale Data", "1.0"))

        If ScaleString = "" Then
            Exit Sub
        End If

        If Single.TryParse(ScaleString, ScaleAmount) Then
            Select Case ScaleAmount
                ' Zero is allowed, so a factor of 0 sets every eligible cell to 0.
                Case Is < 0
                    MyMsgBoxPrompt = "Error:  Scale factor can not be negative."
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
                    MyMsgBoxTitle = "StateCU - Scale Data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
                Case Is > 100
                    MyMsgBoxPrompt = "Error:  Scale factor can not be greater than 100"
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
                    MyMsgBoxTitle = "StateCU - Scale Data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Exit Sub
            End Select
            ' For example, a factor of 2.5 turns 4 into 10 and leaves -999 as it is.
            For Each cell In DGVObject.SelectedCells
                With cell
                    If .ReadOnly Then
                        'do nothing
                    Else
                        ' Only an exact -999 is protected. A cell holding -999.5 is still scaled.
                        If Val(If(IsDBNull(.Value), "", .Value)) = -999.0# Then
                            'do nothing
                        Else
                            ' As with the shift, an empty cell or text that Val can't read is
                            ' scaled as 0.
                            .Value = Val(If(IsDBNull(.Value), "", .Value)) * ScaleAmount
                        End If
                    End If
                End With
            Next
        Else
            MyMsgBoxPrompt = "Error:  Scale factor must be a numeric value."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Scale Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If
    End Sub

End Module
