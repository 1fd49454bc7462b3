Partial Module PublicFunctions

    ''' <summary>
    ''' Paste the contents of the data grid view into delimited data object based on the selected cells.
    ''' Only one object type should be in data object as currently configured for use in
    ''' pasting direct diversion related columns.
    ''' </summary>
    ''' <param name="CSVDataObject">
    ''' Data object from the clipboard holding comma separated values.
    ''' </param>
    ''' <param name="MyDataGridView">data grid to be populated by pasted data object.</param>
    ''' <param name="minimum_value">minimum allowed value.</param>
    ''' <param name="maximum_value">maximum allowed value.</param>
    ''' <returns>
    ''' Number of cells populated.
    ''' </returns>
    Public Function intPasteCSVObjectIntoDataGridViewConstrainedNoMissing( _
        ByRef CSVDataObject As IDataObject, _
        ByRef MyDataGridView As DataGridView, _
        ByVal minimum_value As Single, _
        ByVal maximum_value As Single) As Integer

        Dim new_sum As Integer
        Dim number_rows As Integer
        Dim number_items As Integer
        Dim first_string_value As String
        Dim split_array() As String
        Dim split_value As Single
        Dim split_rows() As String
        Dim split_value_string As String
        ' These are the separators that break the text into rows. Only CR+LF breaks a row, so a
        ' lone LF stays inside a row, and blank lines are dropped.
        Dim remove_empty_entries() As String = { _
            ControlChars.CrLf}
        Dim there_is_dead_space As Boolean
        Dim split_long_value As Single
        Dim text_stream_reader As IO.StreamReader

        new_sum = 0

        'should only get here if it is a csvdataobject type object
        If CSVDataObject IsNot Nothing Then
            If CSVDataObject.GetDataPresent(DataFormats.CommaSeparatedValue) Then
                there_is_dead_space = False

                ' GetData returns Object. Assigning it to a String throws when the clipboard holds
                ' a stream instead of text, and that sends control to the reader below.
                Try
                    'this is failing on some computers?
                    split_value_string = CSVDataObject.GetData(DataFormats.CommaSeparatedValue)
                Catch ex As Exception
                    'this should work in those cases
                    text_stream_reader = New IO.StreamReader(CType(CSVDataObject.GetData(DataFormats.CommaSeparatedValue), IO.Stream))
                    split_value_string = text_stream_reader.ReadToEnd()
                    text_stream_reader.Close()
                    ' Marks text read from the stream, whose last split entry is not counted as a
                    ' data row.
                    there_is_dead_space = True
                End Try

                'contained rows
                split_rows = split_value_string.Split(remove_empty_entries, StringSplitOptions.RemoveEmptyEntries)
                If split_rows.Length = 0 Then split_rows = New String() {""}

                If there_is_dead_space Then
                    ' Drops the last entry from the row count. For example, 3 entries read from a
                    ' stream give 2 rows, while 3 entries read as text give 3.
                    number_rows = split_rows.Length - 1
                Else
                    number_rows = split_rows.Length
                End If

                'contained values
                'in csv export format the first value is on 0
                first_string_value = split_rows(0)
                ' Only the first row sets the column count. Later rows are split on their own, and
                ' any extra values they carry are still written if the grid has room.
                split_array = first_string_value.Split(","c)

                'number of data values obtained from the first row
                number_items = split_array.Length

                ' One value fills every selected editable cell. With stream input, a single value
                ' gives 2 entries and so 1 row, so it also lands here.
                If number_rows = 1 And number_items = 1 Then
                    ' Special case: pasting one number into one or more cells

                    If Single.TryParse(split_array(0), split_value) Then
                        ' Single was cleanly converted from the DataObject
                        If split_value >= minimum_value AndAlso split_value <= maximum_value Then
                            ' Pasted value is within bounds
                            ' Traverse over all selected cells in the grid and assign value
                            ' Assignment is "smart" with regard to data format as it auto-converts
                            ' to the type of the first cell selected in the grid
                            For Each cell As DataGridViewCell In MyDataGridView.SelectedCells()
                                ' A failed conversion skips only this cell, and the cell is not
                                ' counted.
                                Try
                                    ' Assign value to the cell value while also keeping the
                                    ' underlying data type of the cell. This should keep WaterLEVEL (for example)
                                    ' from being converted to a text string representation
                                    With cell
                                        If Not .ReadOnly Then
                                            ' Keeps the cell's own value type. For an Integer
                                            ' column the Single is rounded, so 2.7 is stored as 3.
                                            .Value = Convert.ChangeType(split_value, .ValueType)
                                            new_sum += 1
                                        End If
                                    End With
                                Catch ex As Exception
                                End Try
                            Next
                        Else
                            ' Bounds are inclusive at both ends. Nothing is written, and the
                            ' function returns 0.
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: outside allowable bounds. Valid values are " & _
                                minimum_value & " to " & _
                                maximum_value & "."
                            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    Else
                        ' Number was not cleanly converted from the DataObject
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: not a number. Must be a number between " & _
                            minimum_value & " and " & _
                            maximum_value & "."
                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    End If
                Else

                    ' This section for dealing with pasting of a scalar data set. In the future, this may be expanded to include
                    ' taking a grid of values and fitting them to a two-dimensional array of different size, but this would
                    ' require receiving coordinates of what a "column break" would occur in the clipboard data and how multiple
                    ' row breaks might be handled.

                    Dim firstRowToPaste As Integer = 0 'Declare the first row of values from the clipboard
                    Dim firstColumnToPaste As Integer = 0 'Declare the first column of values from the clipboard

                    ' This section differs according to the number of cells selected.
                    ' Only one cell selected: The user selected the upper-left cell where they want the data pasted. All pastetty is OK, and the
                    '                         checks for array lengths and handling are done during the paste section below
                    ' Multiple cells selected: The user selected cells to be overwritten. Need to check shape, handle geometry
                    '                          checking in this section of code.

                    Dim pasteIsOk As Boolean = False 'Declared as false in certain sections where "Error: User guff" should skip the paste section.

                    ' Anything other than exactly one selected cell needs a selection whose shape
                    ' matches the clipboard data.
                    Select Case MyDataGridView.SelectedCells.Count

                        Case 0
                            'No cell selected - how did the user even find the paste command? Unlikely, but be sure that it doesn't happen
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target."
                            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        ' One selected cell is the upper-left anchor. The data runs right and down
                        ' from it, and values past the grid edges are dropped without a message.
                        Case 1
                            With MyDataGridView.SelectedCells.Item(0)
                                firstRowToPaste = .RowIndex
                                firstColumnToPaste = .ColumnIndex
                            End With
                            ' Only the anchor cell has to be editable. Read-only cells further
                            ' into the pasted area are skipped in the paste loop and not counted.
                            If MyDataGridView.Item(firstColumnToPaste, firstRowToPaste).ReadOnly Then
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cell must be editable."
                                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Else
                                pasteIsOk = True
                            End If
                        Case Else
                            With MyDataGridView.SelectedCells
                                ' The number of selected cells must equal rows times values per
                                ' row before the shape is checked further.
                                If .Count = (number_rows * number_items) Then

                                    'issues a caution if any of the cells in the source were already typed

                                    'check to see that the selected cells are all in sequence (rectangle)
                                    Dim low_row_index As Integer = 99999
                                    Dim high_row_index As Integer = -99999
                                    Dim there_is_a_read_only As Boolean = False
                                    ' Finds the row span of the selection. The starting sentinels
                                    ' assume row indices between -99999 and 99999.
                                    For of_x As Integer = 0 To .Count - 1
                                        If .Item(of_x).RowIndex > high_row_index Then
                                            high_row_index = .Item(of_x).RowIndex
                                        End If
                                        If .Item(of_x).RowIndex < low_row_index Then
                                            low_row_index = .Item(of_x).RowIndex
                                        End If
                                        ' Any read-only cell in a multi-cell selection rejects the
                                        ' whole paste. The single-cell case instead skips
                                        ' read-only cells.
                                        If .Item(of_x).ReadOnly Then
                                            there_is_a_read_only = True
                                        End If
                                    Next
                                    If there_is_a_read_only Then
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cells must be editable."
                                        MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                                        MyMsgBoxTitle = "StateCU - Paste Data"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    Else
                                        'if the selected values match the dimensions of the pasted values that do a forced convert paste.
                                        If number_rows = (high_row_index - low_row_index) + 1 Then

                                            Dim low_column_index As Integer = 99999
                                            Dim high_column_index As Integer = -99999
                                            For of_y As Integer = 0 To .Count - 1
                                                If .Item(of_y).ColumnIndex > high_column_index Then
                                                    high_column_index = .Item(of_y).ColumnIndex
                                                End If
                                                If .Item(of_y).ColumnIndex < low_column_index Then
                                                    low_column_index = .Item(of_y).ColumnIndex
                                                End If
                                            Next

                                            ' Together with the count check and the row span, this
                                            ' makes the selection a full rectangle. For example, 2
                                            ' rows by 3 values needs exactly 6 distinct cells
                                            ' within a 2 by 3 bounding box, so no cell can be
                                            ' missing.
                                            If number_items = (high_column_index - low_column_index) + 1 Then
                                                'from here is a forced convert paste
                                                firstRowToPaste = low_row_index
                                                ' The upper-left corner of the rectangle becomes the
                                                ' anchor, whichever cell was selected first.
                                                firstColumnToPaste = low_column_index
                                                pasteIsOk = True
                                            Else
                                                MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                                                MyMsgBoxTitle = "StateCU - Paste Data"
                                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            End If
                                        Else
                                            MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                                            MyMsgBoxTitle = "StateCU - Paste Data"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        End If
                                    End If
                                Else
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                    MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                End If
                            End With

                    End Select

                    ' Reached only from the single editable anchor case or from a rectangle that
                    ' matched in shape and had no read-only cells.
                    If pasteIsOk Then
                        ' Perform the paste operation by looping through rows and columns of data from the clipboard, clearing away white space

                        Dim arePotentiallyAcceptableValues As Boolean = True
                        ' Holds the last failure found: 1 = out of bounds, 2 = not a number, 3 =
                        ' exception while splitting, 4 = empty row. A later failure overwrites an
                        ' earlier code.
                        Dim typeOfGuffInClipboard As Integer = 0
                        ' Checks every value before anything is written, so one bad value anywhere
                        ' rejects the whole paste and leaves the grid untouched.
                        For split_row_counter_long As Integer = 0 To number_rows - 1
                            If split_rows(split_row_counter_long).Length > 0 Then
                                Try
                                    split_array = split_rows(split_row_counter_long).Split(","c)
                                    For split_column_counter_long As Integer = 0 To split_array.Length - 1
                                        ' A quoted field or any other text does not parse as a
                                        ' number and rejects the paste.
                                        If Single.TryParse(split_array(split_column_counter_long), split_long_value) Then
                                            If split_long_value >= minimum_value AndAlso split_long_value <= maximum_value Then
                                            Else
                                                arePotentiallyAcceptableValues = False
                                                typeOfGuffInClipboard = 1
                                            End If
                                        Else
                                            arePotentiallyAcceptableValues = False
                                            typeOfGuffInClipboard = 2
                                        End If
                                    Next

                                Catch ex As Exception
                                    arePotentiallyAcceptableValues = False
                                    typeOfGuffInClipboard = 3
                                End Try
                            Else
                                arePotentiallyAcceptableValues = False
                                typeOfGuffInClipboard = 4
                            End If
                        Next

                        If arePotentiallyAcceptableValues Then
                            Dim PasteRow As Integer = firstRowToPaste
                            For ParseRow As Integer = 0 To number_rows - 1
                                ' Clipboard rows below the last grid row are skipped, but PasteRow
                                ' still advances.
                                If PasteRow <= MyDataGridView.Rows.Count - 1 Then
                                    If split_rows(ParseRow).Length > 0 Then
                                        ' An exception here ends the rest of this row only. Cells
                                        ' already written in this row keep their new values.
                                        Try
                                            split_array = split_rows(ParseRow).Split(","c)
                                            For ParseColumn As Integer = 0 To split_array.Length - 1
                                                If Single.TryParse(split_array(ParseColumn), split_long_value) Then
                                                    If split_long_value >= minimum_value AndAlso split_long_value <= maximum_value Then
                                                        ' Values beyond the last column are dropped.
                                                        If firstColumnToPaste + ParseColumn <= MyDataGridView.Columns.Count - 1 Then
                                                            ' Read-only cells are skipped and not counted.
                                                            If Not MyDataGridView.Item(firstColumnToPaste + ParseColumn, PasteRow).ReadOnly Then
                                                                MyDataGridView.Item(firstColumnToPaste + ParseColumn, PasteRow).Value = Convert.ChangeType(split_long_value, MyDataGridView.Item(firstColumnToPaste + ParseColumn, PasteRow).ValueType)
                                                                new_sum += 1
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Next

                                        Catch ex As Exception
                                        End Try
                                    End If
                                End If
                                PasteRow += 1
                            Next

                        Else
                            ' Cases 3, 4 and any other code show the same message.
                            Select Case typeOfGuffInClipboard
                                Case 1
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: outside allowable values. Must be an integer between " & _
                                        minimum_value & " and " & _
                                        maximum_value & "."
                                Case 2
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: not an integer. Must be an integer between " & _
                                        minimum_value & " and " & _
                                        maximum_value & "."
                                Case 3
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case 4
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case Else
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                            End Select
                            MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    End If

                End If
            Else
                'warning - can't identify the data object that would be pasted
                MsgBox("Warning: Could not paste data - invalid clipboard source object.")
            End If
        Else
            'warning - can't identify the data object that would be pasted
            MsgBox("Warning: Could not paste data - invalid clipboard source object.")
        End If

        ' The count of cells actually written. It is 0 whenever a message box reported a failure.
        intPasteCSVObjectIntoDataGridViewConstrainedNoMissing = new_sum

    End Function

End Module
