Partial Module PublicFunctions

#Region "Dimensions"

#End Region

#Region "Functions"

    ''' <summary>
    ''' Bad values make the paste all-or-nothing. Every source value is checked against the
    ''' inclusive range before any cell of a block is changed, so one bad value leaves the grid
    ''' untouched. The return is 0 whenever the paste is rejected.
    ''' </summary>
    Public Function intPasteCSVObjectIntoDataGridViewConstrainedNoMissingInteger(ByRef CSVDataObject As System.Windows.Forms.IDataObject, ByRef MyDataGridView As System.Windows.Forms.DataGridView, ByVal minimum_value As Integer, ByVal maximum_value As Integer) As Integer

        ' Pastes a csv-formatted clipboard object into a datagrid view.  Only values that are allowable are populated.
        ' A single source value may be pasted into all selected cells, and a block of source data may be pasted
        ' either down and right from a single selected cell, or into a selected block of the same shape as the source data.

        ' This version of the function does not allow pasting of missing integer values.

        ' Returns the number of cells pasted.

        ' *** Dictionary of Symbols
        '
        ' CSVDataObject                         - the clipboard object holding csv formatted data. it is not modified.
        ' MyDataGridView                        - the datagrid view that is the target of the paste function.
        ' minimum_value                         - the minimum allowable value that can be entered into the datagrid.
        ' maximum_value                         - the maximum allowable value that can be entered into the datagrid.

        ' *** Local Variables
        '
        ' numCounter                            - a count used to count the number of cells pasted.
        ' clipboard_data_as_string              - the text extracted from the csv clipboard object.
        ' bool_haveReadCSVDataObjectToString    - true if the text had to be read from the clipboard object as a stream.
        ' used_filestream_text_reader           - a stream reader used to extract the csv formatted text from the clipboard object.
        ' clipboard_data_rows                   - an array of strings, the rows of the clipboard data split on vbCrLf.
        ' number_of_rows                        - number of rows of data returned in the csv data object
        ' cells_in_one_row                      - array filled in with the cells (values) in a row of the csv data object
        ' number_of_columns                     - the number of cells (values) in the first row of the csv data object
        ' test_value                            - integer that stores a single pasted value
        ' target_cell                           - a datagridview cell.
        ' test                                  - Exception variable used in exception handling.
        ' target_row                            - index of the top row of the paste target
        ' target_column                         - index of the left column of the paste target
        ' min_selected_row, max_selected_row    - the row range of the selected cells
        ' min_selected_column, max_selected_column - the column range of the selected cells
        ' target_row_count_check                - flag denoting that a selected cell is read-only
        ' r_idx, c_idx                          - loop counters over the selected cells
        ' bool_valid_pastesource_data           - true if the target of the paste is valid
        ' bool_string_is_correctly_formatted    - true if every source value is an allowable integer
        ' int_invalid_pastesource_data          - code of the last problem found in the source data
        ' rows_counter, cols_counter            - loop counters over the source data
        ' source_value                          - integer used to test the source values
        ' myDataGridView_current_row            - index of the data grid view row being pasted into
        ' paste_value                           - value pasted into a target cell

        ' *** End of Dictionary

        ' Initialize dimensions
        Dim clipboard_data_as_string As String
        Dim clipboard_data_rows() As String
        Dim cells_in_one_row() As String
        Dim target_cell As System.Windows.Forms.DataGridViewCell
        Dim number_of_rows, number_of_columns As Integer
        Dim myDataGridView_current_row As Integer
        Dim test As System.Exception
        Dim used_filestream_text_reader As System.IO.StreamReader
        Dim bool_string_is_correctly_formatted As Boolean
        Dim int_invalid_pastesource_data As Integer
        Dim rows_counter, cols_counter As Integer
        Dim bool_valid_pastesource_data As Boolean
        Dim bool_haveReadCSVDataObjectToString As Boolean
        Dim target_row, target_column As Integer
        Dim min_selected_row, max_selected_row As Integer
        Dim min_selected_column, max_selected_column As Integer
        Dim numCounter As Integer
        Dim r_idx, c_idx As Integer
        Dim target_row_count_check As Boolean
        Dim test_value As Integer
        Dim source_value As Integer
        Dim paste_value As Single

        ' Initialize count
        numCounter = 0

        ' Make sure source CSV object exists
        If CSVDataObject Is Nothing Then
            MsgBox("Warning: Could not paste data - invalid clipboard source object.")
        ElseIf CSVDataObject.GetDataPresent(System.Windows.Forms.DataFormats.CommaSeparatedValue) Then

            ' CSVObject is a valid CSV object, get the string.

            ' Initialize flag
            bool_haveReadCSVDataObjectToString = False

            ' Check for errors in retrieving string data from the csv object.
            Try
                ' text version of the clipboard data object
                clipboard_data_as_string = CSVDataObject.GetData(System.Windows.Forms.DataFormats.CommaSeparatedValue)
            Catch test
                ' source is not a string, so read it as a stream.
                used_filestream_text_reader = New System.IO.StreamReader(CType(CSVDataObject.GetData(System.Windows.Forms.DataFormats.CommaSeparatedValue), System.IO.Stream))
                clipboard_data_as_string = used_filestream_text_reader.ReadToEnd()
                used_filestream_text_reader.Close()
                bool_haveReadCSVDataObjectToString = True
            End Try

            ' *** Fork A - Determine the dimension of the source data.

            ' read the rows of the csv string into an array of strings, split them at the vbCRLF.
            clipboard_data_rows = clipboard_data_as_string.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If clipboard_data_rows.Length = 0 Then clipboard_data_rows = New String() {""}

            '   *** Remove the last row if the text was read from a stream, which ends with a terminator.
            If bool_haveReadCSVDataObjectToString Then
                ' The split already drops empty pieces, so this subtracts one more. On the stream
                ' path the last non-empty piece of the text is never counted as a data row and is
                ' never pasted.
                number_of_rows = clipboard_data_rows.Length - 1
            Else
                number_of_rows = clipboard_data_rows.Length
            End If

            ' Count the columns in the first row.
            cells_in_one_row = clipboard_data_rows(0).Split(",")
            ' The column count comes only from the first row. Later rows are split and checked on
            ' their own, so a longer row pastes further right and a shorter one leaves cells
            ' unchanged. The source must hold at least one non-empty row, since row 0 is read
            ' here.
            number_of_columns = cells_in_one_row.Length

            ' Do a specific case to handle a single source cell.
            If number_of_rows = 1 And number_of_columns = 1 Then

                ' *** Begin single number paste -- inserting single integer into one or more cells

                If Int32.TryParse(cells_in_one_row(0), test_value) Then
                    ' Both bounds are inclusive. The value is written to every selected editable
                    ' cell, converted to that cell's value type. A cell whose conversion or
                    ' assignment throws is skipped without a message and is not counted.
                    If test_value >= minimum_value And test_value <= maximum_value Then
                        ' If valid integer, paste in value
                        ' Do this for all selected cells in the target (destination)
                        For Each target_cell In MyDataGridView.SelectedCells
                            With target_cell
                                ' Check for read-only before pasting

                                Try
                                    If .ReadOnly = False Then
                                        ' Convert.ChangeType throws when the value cannot become
                                        ' the cell's ValueType. The catch below then leaves the
                                        ' cell unchanged.
                                        .Value = Convert.ChangeType(test_value, .ValueType)

                                        ' only increment the cell count if the cell assignment does not invoke an error.
                                        numCounter += 1
                                    End If
                                Catch test
                                End Try
                            End With
                        Next
                    Else
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: outside allowable bounds. Valid values are " & minimum_value & " to " & maximum_value & "."
                        MyMsgBoxStyle = MsgBoxStyle.Exclamation
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    End If
                Else
                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: not an integer. Must be an integer between " & minimum_value & " and " & maximum_value & "."
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation
                    MyMsgBoxTitle = "StateCU - Paste Data"

                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                End If

            Else

                ' *** Fork B - Determine the target cell for the paste, and whether or not
                '                   data can be pasted into the selected cells based on
                '                   the shape of their selection.
                '
                '           - Case 0        No currently selected cell, therefore no target for paste
                '           - Case 1        Single currently selected cell; data are pasted down and right
                '                           starting at that cell.
                '           - Case Else     The selected cells must form a block of the same shape
                '                           as the source data.

                ' Initialize the target cell and the flag
                target_row = 0
                target_column = 0
                bool_valid_pastesource_data = False

                Select Case MyDataGridView.SelectedCells.Count

                        ' 0 Cells selected -- case of no cell selected.
                    Case 0
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target."
                        MyMsgBoxStyle = MsgBoxStyle.Exclamation
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

                        ' *** Case 1 -- Case of single cell selected.
                    Case 1
                        ' Load the local variables with the position information
                        ' for the target cell (space to paste data).
                        With MyDataGridView.SelectedCells(0)
                            ' With one cell selected, only that cell is checked for read-only
                            ' here. The other cells in the paste area are checked one by one
                            ' during the paste.
                            target_row = .RowIndex
                            target_column = .ColumnIndex
                        End With

                        ' If the target cell is read-only then don't paste.
                        If MyDataGridView(target_column, target_row).ReadOnly Then
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cell must be editable."
                            MyMsgBoxStyle = MsgBoxStyle.Exclamation
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        Else
                            ' Paste source data contents down and right
                            ' starting with the selected cell.
                            bool_valid_pastesource_data = True
                        End If

                        ' Case of more than one cell selected.
                    Case Else

                        ' With several cells selected, the count must equal rows times columns,
                        ' and the selection must span exactly as many rows and columns as the
                        ' source. Together these force a full rectangle: a 2 x 3 source needs 6
                        ' selected cells spanning exactly 2 rows and 3 columns, for example rows
                        ' 4-5 and columns 1-3. One read-only cell in the selection rejects the
                        ' whole paste.
                        With MyDataGridView.SelectedCells

                            ' The number of selected cells must equal the number of source values.
                            If .Count = number_of_rows * number_of_columns Then

                                ' set the row bounds to out of range values so that
                                ' the selection sets them
                                min_selected_row = 99999
                                ' These sentinels lie outside any grid index, so the first
                                ' selected cell sets both bounds.
                                max_selected_row = -99999

                                ' Initialize the read-only flag
                                target_row_count_check = False

                                ' Get the row range of the selected cells, and check for read-only cells.
                                For r_idx = 0 To .Count - 1

                                    If .Item(r_idx).RowIndex > max_selected_row Then
                                        max_selected_row = .Item(r_idx).RowIndex
                                    End If

                                    If .Item(r_idx).RowIndex < min_selected_row Then
                                        min_selected_row = .Item(r_idx).RowIndex
                                    End If

                                    If .Item(r_idx).ReadOnly Then
                                        target_row_count_check = True
                                    End If
                                Next

                                ' *** Test if any Cells are read-only
                                If target_row_count_check Then
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cells must be editable."
                                    MyMsgBoxStyle = MsgBoxStyle.Exclamation
                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                ElseIf number_of_rows = (max_selected_row - min_selected_row + 1) Then

                                    ' The row range matches the source data, get the column range.
                                    min_selected_column = 99999
                                    max_selected_column = -99999

                                    For c_idx = 0 To .Count - 1
                                        If .Item(c_idx).ColumnIndex > max_selected_column Then
                                            max_selected_column = .Item(c_idx).ColumnIndex
                                        End If

                                        If .Item(c_idx).ColumnIndex < min_selected_column Then
                                            min_selected_column = .Item(c_idx).ColumnIndex
                                        End If
                                    Next

                                    If number_of_columns = (max_selected_column - min_selected_column + 1) Then
                                        ' Paste starts at the top left cell of the selection.
                                        target_row = min_selected_row
                                        ' The paste starts at the top-left cell of the selection,
                                        ' whichever cell was selected first.
                                        target_column = min_selected_column

                                        ' Note: this is the flag setting that determines whether or not data will subsequently be pasted into the grid
                                        bool_valid_pastesource_data = True
                                    Else
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                        MyMsgBoxStyle = MsgBoxStyle.Exclamation
                                        MyMsgBoxTitle = "StateCU - Paste Data"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    End If
                                Else
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                    MyMsgBoxStyle = MsgBoxStyle.Exclamation
                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                End If
                            Else
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                MyMsgBoxStyle = MsgBoxStyle.Exclamation
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            End If
                        End With

                End Select

                ' *** Fork C - If the target is valid, test the source data, then paste it into the target range.

                If bool_valid_pastesource_data Then

                    ' Initialize the source data test flag and error code
                    bool_string_is_correctly_formatted = True
                    ' Checking does not stop at the first bad value and the code keeps the last
                    ' problem found, so the message reports the kind of the last bad value in the
                    ' source.
                    int_invalid_pastesource_data = 0

                    ' Test every source value: it must be an integer within the allowable bounds.
                    For rows_counter = 0 To number_of_rows - 1

                        If clipboard_data_rows(rows_counter).Length > 0 Then

                            ' An exception anywhere while checking a row marks the whole source
                            ' invalid with code 3.
                            Try
                                cells_in_one_row = clipboard_data_rows(rows_counter).Split(",")

                                For cols_counter = 0 To (cells_in_one_row.Length - 1)
                                    ' Int32.TryParse accepts surrounding white space and a leading
                                    ' sign but rejects decimals, thousands separators and quoted
                                    ' values. So "5", " 5" and "-5" pass, while "5.0" and a quoted
                                    ' "5" fail.
                                    If Int32.TryParse(cells_in_one_row(cols_counter), source_value) Then
                                        If source_value >= minimum_value And source_value <= maximum_value Then
                                        Else
                                            bool_string_is_correctly_formatted = False
                                            int_invalid_pastesource_data = 1
                                        End If
                                    Else
                                        bool_string_is_correctly_formatted = False
                                        int_invalid_pastesource_data = 2
                                    End If
                                Next
                            Catch test
                                bool_string_is_correctly_formatted = False
                                int_invalid_pastesource_data = 3
                            End Try
                        Else
                            ' Blank row in the source data
                            bool_string_is_correctly_formatted = False
                            int_invalid_pastesource_data = 4
                        End If

                    Next

                    ' No cell is written unless every source value passed the checks above.
                    If bool_string_is_correctly_formatted Then

                        ' Initialize the current row to the target row
                        myDataGridView_current_row = target_row

                        ' Paste the rows of the source data
                        For rows_counter = 0 To number_of_rows - 1

                            ' Skip rows beyond the end of the grid
                            If myDataGridView_current_row <= MyDataGridView.Rows.Count - 1 Then

                                ' Rows below the last grid row are skipped but still advance the
                                ' row position. No rows are added, so the paste is clipped at the
                                ' bottom edge of the grid.
                                If clipboard_data_rows(rows_counter).Length > 0 Then
                                    ' This Try spans the whole row. If writing one cell throws,
                                    ' the rest of that row's columns are skipped without a
                                    ' message, and pasting goes on with the next row.
                                    Try
                                        cells_in_one_row = clipboard_data_rows(rows_counter).Split(",")

                                        For cols_counter = 0 To (cells_in_one_row.Length - 1)

                                            ' The value is parsed and range-checked again here,
                                            ' after it already passed the same test above.
                                            If Int32.TryParse(cells_in_one_row(cols_counter), paste_value) Then
                                                If paste_value >= minimum_value And paste_value <= maximum_value Then
                                                    ' Skip columns beyond the end of the grid and read-only cells
                                                    If target_column + cols_counter <= MyDataGridView.Columns.Count - 1 Then
                                                        ' Columns past the right edge and read-only cells
                                                        ' are skipped without a message. Only cells actually
                                                        ' written add to the count.
                                                        If Not MyDataGridView(target_column + cols_counter, myDataGridView_current_row).ReadOnly Then
                                                            MyDataGridView(target_column + cols_counter, myDataGridView_current_row).Value = Convert.ChangeType(paste_value, MyDataGridView(target_column + cols_counter, myDataGridView_current_row).ValueType)
                                                            numCounter += 1
                                                        End If
                                                    End If
                                                End If
                                            End If

                                        Next
                                    Catch test
                                    End Try
                                End If
                            End If

                            ' Increment the current row
                            myDataGridView_current_row += 1
                        Next

                    Else

                        ' Codes 3 and 4, and any other code, all give the same message.
                        Select Case int_invalid_pastesource_data
                            Case 1
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: outside allowable values. Must be an integer between " & minimum_value & " and " & maximum_value & "."
                            Case 2
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: not an integer. Must be an integer between " & minimum_value & " and " & maximum_value & "."
                            Case 3
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                            Case 4
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                            Case Else
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                        End Select

                        MyMsgBoxStyle = MsgBoxStyle.Exclamation
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    End If
                End If
            End If
        Else
            ' Reached when the clipboard object holds no CSV format. Nothing is pasted and 0 is
            ' returned.
            MsgBox("Warning: Could not paste data - invalid clipboard source object.")
        End If

        ' This is the number of cells actually written, and it is 0 after any rejection.
        Return numCounter

    End Function

    ''' <summary>
    ''' Returns True at the first blank found, scanning rows in order and columns in order within
    ''' each row. The row and column arguments are set only when True is returned; on False they
    ''' keep the caller's values. Columns are matched by exact Name, so a column whose name is not
    ''' listed is never checked. Both spellings "CropType" and "Crop Type" are handled.
    ''' </summary>
    Function CheckStructureDataGridViewForMissingValues(ByRef MyDataGrid As DataGridView, ByRef MissingDataRow As Integer, ByRef MissingDataColumn As Integer) As Boolean

        ' Checks a datagridview for a blank value in the visible cells of the columns that must be filled in.
        ' Returns true at the first blank value found, with its row and column index.
        ' Blank values in the name and region columns are set to an empty string.

        ' CheckStructureDataGridViewForMissingValues() is called from the following event procedures:
        '
        '       - IndividualModelDetailsForm.tabControl1_Deselecting()
        '
        ' CheckStructureDataGridViewForMissingValues() calls the following functions:
        '
        '           None

        ' *** Dictionary of Symbols
        '
        ' MyDataGrid            - the datagridview to be tested for missing data
        ' MissingDataRow        - the row index of the first cell containing missing values (returned value)
        ' MissingDataColumn     - the column index of the first cell containing missing values (returned value)
        ' MyDataGridViewRow     - a row in the datagridview; new rows are skipped
        ' MyDataGridViewCell    - a cell in the datagridview row; only visible cells are tested
        ' *** End of Dictionary

        For Each MyDataGridViewRow As DataGridViewRow In MyDataGrid.Rows
            ' The new-row placeholder at the bottom of the grid is always blank, so it is skipped.
            If MyDataGridViewRow.IsNewRow = False Then
                For Each MyDataGridViewCell As DataGridViewCell In MyDataGridViewRow.Cells
                    ' Every visited cell is deselected, hidden or not. On an early return, cells
                    ' after the blank one keep their selection.
                    MyDataGridViewCell.Selected = False
                    ' A hidden cell is never reported, even in a required column.
                    If MyDataGridViewCell.Visible Then
                        ' Limit the query to visible cells.
                        Select Case MyDataGridViewCell.OwningColumn.Name
                            ' A value of only white space counts as blank, since it is trimmed
                            ' before the test.
                            Case "ID", "CropType", "ClimateStation"
                                ' Identifiers must be filled in.
                                If Trim(MyDataGridViewCell.FormattedValue) = "" Then
                                    MissingDataRow = _
                                      MyDataGridViewCell.RowIndex
                                    MissingDataColumn = _
                                     MyDataGridViewCell.ColumnIndex
                                    CheckStructureDataGridViewForMissingValues = True
                                    Exit Function
                                End If
                            Case "Name", "Name (ID)", "Region1", "Region2"
                                ' Strings that may be blank; blank values are set to an empty string.
                                If Trim(MyDataGridViewCell.FormattedValue) = "" Then
                                    ' This check also writes to the grid: a blank optional text
                                    ' cell gets an empty string as its value.
                                    MyDataGridViewCell.Value = ""
                                End If
                            Case "Index", "ClimateStationCount"
                                ' Critical fields that must be represented
                                If Trim(MyDataGridViewCell.FormattedValue) = "" Then
                                    MissingDataRow = _
                                      MyDataGridViewCell.RowIndex
                                    MissingDataColumn = _
                                      MyDataGridViewCell.ColumnIndex
                                    CheckStructureDataGridViewForMissingValues = True
                                    Exit Function
                                End If
                            Case "Latitude", "Elevation", "AvailWaterContent", "CropAcreage"
                                ' Numeric values that must be filled in
                                If Trim(MyDataGridViewCell.FormattedValue) = "" Then
                                    MissingDataRow = _
                                        MyDataGridViewCell.RowIndex
                                    MissingDataColumn = _
                                        MyDataGridViewCell.ColumnIndex
                                    CheckStructureDataGridViewForMissingValues = True
                                    Exit Function
                                End If
                            Case "Crop Type", "Climate Station"
                                ' The crop and climate station values are mandatory.
                                If Trim(MyDataGridViewCell.FormattedValue) = "" Then
                                    MissingDataRow = _
                                      MyDataGridViewCell.RowIndex
                                    MissingDataColumn = _
                                      MyDataGridViewCell.ColumnIndex
                                    CheckStructureDataGridViewForMissingValues = True
                                    Exit Function
                                End If
                        End Select
                    End If
                Next
            End If
        Next

        ' Also returned for a grid with no data rows.
        CheckStructureDataGridViewForMissingValues = False

    End Function

    ''' <summary>
    ''' An empty string means the RCU file could not be read; the message box is shown before
    ''' returning.
    ''' </summary>
    Public Function strGetStrFileName(ByVal strRCUFileName As String) As String

        ' Reads the RCU file and returns the file name that it holds.
        ' Returns an empty string if the RCU file could not be read.

        If OpenScenario.ReadRCUFile(strRCUFileName) = True Then
            ' strFile is read only after ReadRCUFile reports success.
            strGetStrFileName = strFile
        Else
            MyMsgBoxPrompt = "Error: Failed reading RCU file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check RCU File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            strGetStrFileName = ""
        End If

    End Function

    ''' <summary>
    ''' The file is written in a fixed order: new comments, then old comments, then the header
    ''' record, then one line per data row. Neither comment array may be Nothing; an empty array
    ''' writes no lines for its part.
    ''' </summary>
    Public Sub CreateMonthlySingleStructureFileFromDataTable( _
      ByVal myFileName As String, _
      ByVal myNewCommentRecords() As String, _
      ByRef myOldCommentRecords() As String, _
      ByRef myFileHeaderRecord As String, _
      ByRef MyRecords() As DataRow)

        ' Creates a StateMod monthly time series file for a single structure.

        ' CreateMonthlySingleStructureFileFromDataTable() is called in the following functions:
        '
        ' IndividualModelDetailsForm.CreateRCUFiles()
        '
        ' CreateMonthlySingleStructureFileFromDataTable() calls the following functions:
        '           PublicFunctions.ConvertMonthlySingleStructureRowToString

        ' *** Dictionary of Symbols
        '
        ' myFileName            - the name of the file to write
        ' myNewCommentRecords   - new comment records to be inserted into the file
        ' myOldCommentRecords   - old comment records part of the string array stored to the source file
        ' myFileHeaderRecord    - the variable name and field name header record type
        ' MyRecords             - An array of data to write to the StateMod monthly file.
        ' myStreamWriter        - the writer for the file
        ' i                     - loop counter
        ' *** End of Dictionary

        ' Local variables
        Dim myStreamWriter As System.IO.StreamWriter
        Dim i As Integer

        ' This constructor creates the file or overwrites an existing one, writing UTF-8 without a
        ' byte order mark.
        myStreamWriter = New System.IO.StreamWriter(myFileName)
        Try

        ' Write the new comment records.
        For i = 0 To myNewCommentRecords.Length - 1
            myStreamWriter.WriteLine(myNewCommentRecords(i))

        Next i

        ' Write the old comment records stored to the StateMod file.
        For i = 0 To myOldCommentRecords.Length - 1
            myStreamWriter.WriteLine(myOldCommentRecords(i))

        Next i

        myStreamWriter.WriteLine(myFileHeaderRecord)

        For i = 0 To MyRecords.Length - 1
            ' Every row must have the 15 columns that the formatter reads.
            myStreamWriter.WriteLine(ConvertMonthlySingleStructureRowToString(MyRecords(i)))
        Next i

        Finally
            ' Close the file
            myStreamWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Record layout: column 0 is the ID, column 1 the name padded to 12 characters, columns 2 to
    ''' 13 the twelve months each right-aligned in 8 characters, and column 14 the total
    ''' right-aligned in 10. Space raises an error for a negative count, so a name over 12
    ''' characters, a month wider than 8 or a total wider than 10 stops the write. For example, a
    ''' 3-character name is followed by 9 spaces.
    ''' </summary>
    Public Function ConvertMonthlySingleStructureRowToString(ByRef myDataRow As DataRow) As String

        ' The structure of the record is of the form:
        ' ID #, ID name, Jan, Feb, ..., Oct, Nov, Dec, Totals
        ' Values are right-aligned in fixed-width columns.

        ' ConvertMonthlySingleStructureRowToString() is called in the following function:
        '
        ' PublicFunctions.CreateMonthlySingleStructureFileFromDataTable()
        '
        ' ConvertMonthlySingleStructureRowToString() calls the following functions:
        '           None

        ' *** Dictionary of Symbols
        '
        ' myDataRow         - the DataRow that stores the data of one record
        ' strRowOutput      - the formatted record
        ' i                 - a loop counter

        ' *** End of Dictionary

        ' Local variables
        Dim strRowOutput As String
        Dim i As Short

        ' Form the first element of the data string.
        strRowOutput = Format(myDataRow(0), "####") & " " & Format(myDataRow(1), "") & Space(12 - Len(myDataRow(1)))

        ' Right-align the monthly columns.
        For i = 2 To 13
            ' The format has no digits after the decimal point, so each value is rounded to a
            ' whole number before it is padded.
            strRowOutput = _
              strRowOutput & _
              Space(8 - Len(Format(myDataRow(i), _
              "#####0."))) & Format(myDataRow(i), _
              "#####0.")
        Next i

        strRowOutput = strRowOutput & Space(10 - Len(Format(myDataRow(14), "#####0."))) & Format(myDataRow(14), "#####0.")

        ConvertMonthlySingleStructureRowToString = strRowOutput

    End Function

    ''' <summary>
    ''' Splits at the last delimiter. For "ALFALFA.TR21" with "." the base is "ALFALFA" and the
    ''' extension "TR21". For "A.B.C" they are "A.B" and "C". With no delimiter the whole name is
    ''' the base and the extension is empty. Returns False only for an empty name.
    ''' </summary>
    Public Function ParseCropName(ByRef strCropName As String, _
                                  ByRef strDelimiter As String, _
                                  ByRef strBaseName As String, _
                                  ByRef strExtension As String) As Boolean

        ' Splits a crop name at the last occurrence of the delimiter into a base name and an extension.

        ' ParseCropName() is called in the following functions:
        '
        ' PublicFunctions.ConvertCropName()
        ' IndividualModelDetailsForm.ReadInputFiles()
        '
        ' ParseCropName() calls the following function(s):
        '
        '           None

        ' *** Dictionary of Symbols

        ' strCropName       - The string expression to be split. Is a parameter
        '                       by reference
        ' strDelimiter      - The string used to delimit the string expression.
        '                       Is a parameter by reference.
        ' strBaseName       - The computed base name. A return variable
        '                       expression.
        ' strExtension      - The computed extension. A return variable
        '                       expression.

        ' idx               - Character position return from the InstrRev function
        ' *** End of Dictionary

        Dim idx As Short

        If strCropName = "" Then
            strBaseName = ""
            strExtension = ""
            ParseCropName = False
            Exit Function
        End If

        idx = InStrRev(strCropName, strDelimiter)

        If idx > 0 Then
            strBaseName = (Mid(strCropName, 1, (idx - 1)))
            ' A delimiter at the very end gives an empty extension and still returns True: "CORN."
            ' yields "CORN" and an empty extension.
            strExtension = (Mid(strCropName, idx + Len(strDelimiter)))
            ParseCropName = True
            Exit Function
        Else
            strBaseName = strCropName
            strExtension = ""
            ParseCropName = True
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Names are trimmed and lower-cased before matching, so " Corn " maps like "corn". An unlisted
    ''' name is upper-cased with ".TR21" appended: "alfalfa" becomes "ALFALFA.TR21".
    ''' </summary>
    Public Function ConvertCropNameToOfficalName(ByVal cropname As String) As String

        ' Gets a StateMod crop code from the short name convention of StateModWin and StateCU.
        ' Falls back to SPRING_GRAIN.TR21 if the code is not found in the crop_characteristics table.

        ' Initialize dimensions
        Dim myDataRow() As DataRow
        Dim strShortcropname As String = ""

        strShortcropname = LCase(Trim(cropname))

        Select Case strShortcropname
            Case "corn"
                ConvertCropNameToOfficalName = "CORN_GRAIN.TR21"
            Case "no_crop"
                ConvertCropNameToOfficalName = "NO_CROP"
            Case "small_grains"
                ConvertCropNameToOfficalName = "SPRING_GRAIN.TR21"
            Case "sod_farm"
                ConvertCropNameToOfficalName = "GRASS_PASTURE.TR21"
            Case "sunflower"
                ConvertCropNameToOfficalName = "SPRING_GRAIN.TR21"
            Case "wheat"
                ConvertCropNameToOfficalName = "SPRING_GRAIN.TR21"
            Case Else
                ' A name that already carries an extension gets a second one: "ALFALFA.TR21"
                ' becomes "ALFALFA.TR21.TR21", which then falls back unless the table holds that
                ' exact name.
                ConvertCropNameToOfficalName = UCase(Trim(cropname)) & ".TR21"
        End Select

        ' Test that the conversion actually exists in the crop_characteristics table
        If ConvertCropNameToOfficalName = "NO_CROP" Then
        Else
            ' StateCUTargetDataSet must be loaded with a crop_characteristics table that has a
            ' crop_name column. Single quotes are doubled so a name containing one still forms a
            ' valid filter expression.
            myDataRow = StateCUTargetDataSet.Tables!crop_characteristics.Select("crop_name = '" & Replace(ConvertCropNameToOfficalName, "'", "''") & "'")
            ' Anything but exactly one match falls back, including duplicate rows. The fallback
            ' name itself is not looked up, and NO_CROP never is.
            If myDataRow.Length <> 1 Then
                ConvertCropNameToOfficalName = "SPRING_GRAIN.TR21"
            End If
        End If

    End Function

    ''' <summary>
    ''' Examples: "ALFALFA.TR21" gives "ALFALFA - SCS TR21". "GRASS_PASTURE.CCUP" gives
    ''' "GRASS_PASTURE - Upper S Platte Calib Coef", because the dot is tried first and the
    ''' underscore stays in the base name. "ALFALFA.XYZ" gives "ALFALFA - XYZ".
    ''' </summary>
    Public Function ConvertCropName(ByRef strShortCropName As String) As String

        ' Converts a crop name from its short convention (base name and coefficient extension)
        ' to a longer, readable form naming the coefficient set.

        ' ConvertCropName() is called in the following functions:
        '
        '           - IndividualModelDetailsForm.CreateDataTable()
        '           - IndividualModelDetailsForm.SetupDiversionDataGridView()
        '           - IndividualModelDetailsForm.SetupStructureDataGridView()
        '           - IndividualModelDetailsForm.UpdateRunControlDataGrid()
        '           - IndividualModelDetailsForm.UpdateStructureDataGrid()
        '           - IndividualModelDetailsForm.UpdateDiversionDataGrid()
        '           - IndividualModelDetailsForm.UpdateReservoirDataGrid()
        '           - IndividualModelDetailsForm.ReadInputFiles()
        ' ConvertCropName() references the following public function:
        '           - PublicFunctions.ParseCropName()

        ' *** Dictionary of Symbols

        ' strShortCropName      - the short name of the crop type
        ' strCropName           - base name of the crop type returned by the ParseCropName function
        ' strLongName           - long name of the crop type
        ' strDelimiter          - delimiter to be used while parsing the 'short crop type name'.
        ' strExtension          - the crop extension returned by the ParseCropName function
        ' bool_strDelimiter_exists - a boolean quantity that is true if the short crop name
        '                           has an extension after a dot.
        ' *** End of Dictionary

        ' Initialize dimensions
        Dim strCropName As String = ""
        Dim strLongName As String = ""
        Dim strDelimiter As String = ""
        Dim strExtension As String = ""
        Dim bool_strDelimiter_exists As Boolean

        ' Initialize dimensions
        strDelimiter = "."
        bool_strDelimiter_exists = False

        ' Parse the crop name on the last occurrence of the dot
        If ParseCropName(strShortCropName, strDelimiter, strCropName, strExtension) Then

            ' If there is no dot, try the underscore.
            If strExtension = "" Then
                ' The underscore is tried only when the dot gives no extension, which includes a
                ' trailing dot. "ALFALFA_TR21" then gives "ALFALFA - SCS TR21".
                strDelimiter = "_"
                If ParseCropName(strShortCropName, strDelimiter, strCropName, strExtension) Then
                Else
                    strExtension = ""
                End If
            Else
                bool_strDelimiter_exists = True
            End If

            Select Case strExtension

                Case "TR21"
                    ConvertCropName = strCropName & " - " & "SCS TR21"
                Case "CCUP"
                    ConvertCropName = strCropName & " - " & "Upper S Platte Calib Coef"
                Case "CCLP"
                    ConvertCropName = strCropName & " - " & "Lower S Platte Calib Coef"
                Case "CCRG"
                    ConvertCropName = strCropName & " - " & "Rio Grande Calib Coef"
                Case "DWHA"
                    ConvertCropName = strCropName & " - " & "Denver Water High Alt Calib Coef"
                Case "UGHA"
                    ConvertCropName = strCropName & " - " & "Upper Gunnison High Alt Calib Coef"
                Case "HA"
                    ConvertCropName = strCropName & " - " & "Upper Gunnison High Alt Calib Coef (HA)"
                Case "CCHA"
                    ConvertCropName = strCropName & " - " & "Denver Water High Alt Calib Coef (CCHA)"
                Case "POCHOP"
                    ConvertCropName = strCropName & " - " & "Pochop Bluegrass Coef"
                Case "ASCEPM"
                    ConvertCropName = strCropName & " - " & "ASCE Std Penman-Monteith"
                Case Else
                    ' Unknown extension after a dot is shown as is
                    If bool_strDelimiter_exists Then
                        ConvertCropName = strCropName & " - " & strExtension
                    Else
                        ' An extension found at an underscore that is not listed is not split off:
                        ' "CORN_GRAIN" gives "CORN_GRAIN - ", the full short name.
                        ConvertCropName = strShortCropName & " - "
                    End If

            End Select

            ' Empty crop name: short name and delimiter alone
        Else
            ' An empty name gives " - ".
            ConvertCropName = strShortCropName & " - "
        End If

    End Function

#End Region

End Module
