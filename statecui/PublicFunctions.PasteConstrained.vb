' Pastes comma-separated clipboard data into a DataGridView, accepting only numbers within a given
' inclusive range or the value -999. Text is read from the data object as a string, or from a
' stream if the string cast throws, and split into lines and comma-separated values. A single
' value is copied into every selected editable cell. A larger block is anchored either at one
' selected editable cell or at a fully editable selection of exactly the block's shape. Every
' value is validated before any cell is written, and the function returns how many cells received
' a value.
Partial Module PublicFunctions
    '----------------------------------------------------------------------------------------
    'intPasteCSVObjectIntoDataGridViewConstrained
    Public Function intPasteCSVObjectIntoDataGridViewConstrained(ByRef CSVDataObject As IDataObject, ByRef MyDataGridView As DataGridView, minimum_value As Single, maximum_value As Single) As Integer
        ' Counts cells actually written; it stays 0 whenever the paste is rejected with a message,
        ' and is the function's return value.
        Dim intCount As Integer = 0
        If Not (CSVDataObject Is Nothing) Then
            If CSVDataObject.GetDataPresent(DataFormats.CommaSeparatedValue) Then
                Dim strCSVData As String
                Dim bFromFile As Boolean = False
                Try
                    ' When the data is held as a stream rather than a string, the cast throws and
                    ' the catch reads the stream's full text instead.
                    strCSVData = CType(CSVDataObject.GetData(DataFormats.CommaSeparatedValue), String)
                Catch ex As Exception
                    ' is a file
                    Using fs As New IO.StreamReader(CType(CSVDataObject.GetData(DataFormats.CommaSeparatedValue), IO.Stream))
                        strCSVData = fs.ReadToEnd()
                    End Using
                    ' Marks stream-sourced text so that one line fewer is counted below.
                    bFromFile = True
                End Try
                'separate into lines
                Dim strArray() As String = strCSVData.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                ' Empty input becomes one empty line, so strArray(0) below always exists; that
                ' line fails the numeric check and the user is shown an error.
                If strArray.Length = 0 Then strArray = New String() {""}
                Dim intNumberOfLines As Integer
                If bFromFile Then
                    ' treat the file input differently
                    intNumberOfLines = strArray.Length - 1
                Else
                    intNumberOfLines = strArray.Length
                End If

                'get the actual values
                Dim strValues As String
                Dim strValueArray() As String
                strValues = strArray(0)
                ' The column count comes from the first line only; later lines may hold more or
                ' fewer values, and the paste loop uses each line's own count.
                strValueArray = strValues.Split(New Char() {","c})
                Dim intNumberOfColumns As Integer
                intNumberOfColumns = strValueArray.Length

                ' A 1 x 1 source fills every selected cell rather than being placed only at an
                ' anchor.
                If intNumberOfLines = 1 And intNumberOfColumns = 1 Then
                    'copy the single value to all selected cells--but only if a valid value
                    Dim sngValue As Single
                    If Single.TryParse(strValueArray(0), sngValue) Then
                        ' Accepts -999 or any value from minimum_value through maximum_value
                        ' inclusive; with limits 0 and 1, the values 0.5 and -999 pass and 1.5 is
                        ' rejected.
                        Select Case sngValue
                            Case -999, minimum_value To maximum_value
                                ' Read-only cells are skipped silently, and a cell whose ValueType
                                ' cannot take the converted Single is caught and left unchanged,
                                ' so intCount may be lower than the number of selected cells.
                                For Each dgvCell As DataGridViewCell In MyDataGridView.SelectedCells
                                    Try
                                        With dgvCell
                                            If Not (.ReadOnly) Then
                                                .Value = Convert.ChangeType(sngValue, .ValueType)
                                                intCount += 1
                                            End If
                                        End With
                                    Catch ex As Exception
                                        'value not copied
                                    End Try
                                Next dgvCell
                            ' An out-of-range single value writes nothing and the function returns
                            ' 0.
                            Case Else
                                ' is a real number, but outside the allowed range.
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: outside allowable bounds. Valid values are " & minimum_value & " to " & _
                                                 maximum_value & "."
                                MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End Select
                    Else
                        ' is some other data type; number expected
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value: not a number. Must be a number between " & minimum_value & _
                                         " and " & maximum_value & "."
                        MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    End If
                Else
                    ' Top-left grid position where the block will be placed; it is set only when a
                    ' valid target is found.
                    Dim intStartRowIndex As Integer = 0
                    Dim intStartColIndex As Integer = 0
                    Dim bPasteAreaHasBeenIdentified As Boolean = False
                    ' How the block is placed depends on how many cells are selected.
                    Select Case MyDataGridView.SelectedCells.Count
                        Case 0
                            'no cell defined for pasting into
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target."
                            MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        ' With one selected cell, that cell is the top-left corner and the block
                        ' may extend past the grid; rows and columns beyond the grid are skipped
                        ' later.
                        Case 1
                            With MyDataGridView.SelectedCells(0)
                                intStartRowIndex = .RowIndex
                                intStartColIndex = .ColumnIndex
                            End With
                            ' Only the anchor cell is checked here; read-only cells elsewhere in
                            ' the block are skipped silently during the paste.
                            If (MyDataGridView(intStartColIndex, intStartRowIndex).ReadOnly) Then
                                MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cell must be editable."
                                MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                                MyMsgBoxTitle = "StateCU - Paste Data"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Else
                                ' can be pasted
                                bPasteAreaHasBeenIdentified = True
                            End If
                        ' With several cells selected, they must form exactly the source's
                        ' rectangle. The cell count must equal lines times columns, and the row
                        ' and column spans must equal those sizes. Because a selection holds each
                        ' cell once, passing both checks means the selection fills the rectangle.
                        Case Else
                            ' more than one cell selected
                            With MyDataGridView.SelectedCells
                                'check to see if shape of the selected area matches the object
                                If .Count = intNumberOfLines * intNumberOfColumns Then
                                    'determine cell range for destination
                                    Dim intMinRowIndex As Integer = 99999
                                    Dim intMaxRowIndex As Integer = -99999
                                    Dim bCheckCanPaste As Boolean = False
                                    For i = 0 To .Count - 1
                                        If .Item(i).RowIndex > intMaxRowIndex Then
                                            intMaxRowIndex = .Item(i).RowIndex
                                        End If
                                        If .Item(i).RowIndex < intMinRowIndex Then
                                            intMinRowIndex = .Item(i).RowIndex
                                        End If
                                        ' Any single read-only cell in the selection rejects the
                                        ' whole paste.
                                        If .Item(i).ReadOnly Then
                                            bCheckCanPaste = True
                                        End If
                                    Next i
                                    If bCheckCanPaste Then
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cells must be editable."
                                        MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                                        MyMsgBoxTitle = "StateCU - Paste Data"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    ElseIf intNumberOfLines = intMaxRowIndex - intMinRowIndex + 1 Then
                                        'determine columns
                                        Dim intMinColIndex As Integer = 99999
                                        Dim intMaxColIndex As Integer = -99999
                                        For i = 0 To .Count - 1
                                            If .Item(i).ColumnIndex > intMaxColIndex Then
                                                intMaxColIndex = .Item(i).ColumnIndex
                                            End If
                                            If .Item(i).ColumnIndex < intMinColIndex Then
                                                intMinColIndex = .Item(i).ColumnIndex
                                            End If
                                        Next i
                                        ' Example: 3 values per line into columns 1 through 3
                                        ' passes because 3 - 1 + 1 = 3; the top-left corner
                                        ' becomes (row min, column min).
                                        If intNumberOfColumns = intMaxColIndex - intMinColIndex + 1 Then
                                            intStartRowIndex = intMinRowIndex
                                            intStartColIndex = intMinColIndex
                                            bPasteAreaHasBeenIdentified = True
                                        Else
                                            MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                            MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                                            MyMsgBoxTitle = "StateCU - Paste Data"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        End If
                                    Else
                                        MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                        MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                                        MyMsgBoxTitle = "StateCU - Paste Data"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    End If
                                Else
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                                    MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                                    MyMsgBoxTitle = "StateCU - Paste Data"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                End If
                            End With
                    End Select
                    'only continue if can still paste
                    If bPasteAreaHasBeenIdentified Then
                        'check to make sure all the values in the CSV array are real numbers
                        Dim bAllAreRealNumbers As Boolean = True
                        ' Records the kind of failure: 1 for out of range, 2 for not a number, 3
                        ' for an exception, and 4 for an empty line. A later failure overwrites an
                        ' earlier one, so the message describes the last bad value found.
                        Dim intValuesNotRealNumbersType As Integer = 0
                        For i = 0 To intNumberOfLines - 1
                            ' Only the single empty line created for empty input reaches the Else
                            ' branch, because blank lines were removed by the split.
                            If strArray(i).Length > 0 Then
                                Try
                                    strValueArray = strArray(i).Split(New Char() {","c})
                                    Dim sngValueTemp As Single
                                    For k = 0 To strValueArray.Length - 1
                                        If Single.TryParse(strValueArray(k), sngValueTemp) Then
                                            Select Case sngValueTemp
                                                ' Same acceptance rule as the single-value path:
                                                ' -999 or a value inside the inclusive range.
                                                Case -999, minimum_value To maximum_value
                                                    ' is OK: special flag value for missing, or a real number within limits
                                                Case Else
                                                    ' is a real number, but outside the allowed range.
                                                    bAllAreRealNumbers = False
                                                    intValuesNotRealNumbersType = 1
                                            End Select
                                        Else
                                            bAllAreRealNumbers = False
                                            intValuesNotRealNumbersType = 2
                                        End If
                                    Next k
                                Catch ex As Exception
                                    bAllAreRealNumbers = False
                                    intValuesNotRealNumbersType = 3
                                End Try
                            Else
                                bAllAreRealNumbers = False
                                ' the array for the current cell is empty, don't paste
                                intValuesNotRealNumbersType = 4
                            End If
                        Next i
                        ' Writing starts only after every counted line has passed validation.
                        If bAllAreRealNumbers Then
                            'paste 
                            Dim intRowPlaceIndex As Integer = intStartRowIndex
                            Dim intColPlaceIndex As Integer = intStartColIndex
                            For j = 0 To intNumberOfLines - 1
                                ' Source lines that would land below the grid's last row are
                                ' skipped, and the row index still advances at the end of the
                                ' loop.
                                If intRowPlaceIndex <= MyDataGridView.Rows.Count - 1 Then
                                    If strArray(j).Length > 0 Then
                                        Try
                                            ' Each line is split again. Validation has already
                                            ' accepted these values, so parsing and the range
                                            ' check here repeat the earlier result.
                                            strValueArray = strArray(j).Split(New Char() {","c})
                                            Dim sngValueTemp As Single
                                            For k = 0 To strValueArray.Length - 1
                                                If Single.TryParse(strValueArray(k), sngValueTemp) Then
                                                    Select Case sngValueTemp
                                                        Case -999, minimum_value To maximum_value
                                                            ' Values that would land right of the last column
                                                            ' are dropped, so a single-cell anchor near the
                                                            ' grid's edge pastes only the part that fits.
                                                            If intColPlaceIndex + k <= MyDataGridView.Columns.Count - 1 Then
                                                                If Not (MyDataGridView(intColPlaceIndex + k, intRowPlaceIndex).ReadOnly) Then
                                                                    ' The value is converted to the target cell's
                                                                    ' ValueType. If the conversion throws, the catch
                                                                    ' below abandons the rest of that line, but the
                                                                    ' following lines are still pasted.
                                                                    MyDataGridView(intColPlaceIndex + k, intRowPlaceIndex).Value = Convert.ChangeType(sngValueTemp, MyDataGridView(intColPlaceIndex + k, intRowPlaceIndex).ValueType)
                                                                    intCount += 1
                                                                End If
                                                            End If
                                                        Case Else
                                                            ' is a real number, but outside the allowed range.
                                                    End Select
                                                Else
                                                    ' is not a number
                                                End If
                                            Next k
                                        Catch ex As Exception
                                            'this catch block should never be reached
                                        End Try
                                    End If
                                End If
                                ' Moves down one grid row per source line, whether or not anything
                                ' was written for that line.
                                intRowPlaceIndex += 1
                            Next j
                        Else
                            ' row is not all numbers to start with
                            Select Case intValuesNotRealNumbersType
                                Case 1
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: outside allowable values. Must be a number between " & minimum_value & " and " & maximum_value & "."
                                Case 2
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid value in source data: not a number. Must be a number between " & minimum_value & " and " & maximum_value & "."
                                Case 3
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case 4
                                    ' data in clipboard could be blank
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                                Case Else
                                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                            End Select
                            ' Shows the chosen message; no cells have been written at this point,
                            ' so the function returns 0.
                            MyMsgBoxStyle = CType(MsgBoxStyle.Exclamation, MsgBoxStyle)
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    End If
                End If
            Else
                ' no valid data in the clipboard
                MsgBox("Warning: Could not paste data - invalid clipboard source object.")
            End If
        Else
            ' no valid data in the clipboard
            MsgBox("Warning: Could not paste data - invalid clipboard source object.")
        End If
        ' Returns the number of cells written, which is 0 after any rejected paste or when every
        ' target cell was read-only or failed conversion.
        Return intCount
    End Function
End Module
