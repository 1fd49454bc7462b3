Imports System.IO
Partial Module PublicFunctions

    ''' <summary>
    ''' Scales every selected editable numeric cell by a factor the user types in. The change is all
    ''' or nothing: the first pass checks every cell and the second pass writes only if all of them
    ''' pass. Returns the number of cells changed, or 0 when nothing is changed or the user cancels.
    ''' Example: with bounds 0 to 100 and factor 1.5, a selection holding 40 and 80 changes neither
    ''' cell, because 80 would become 120.
    ''' </summary>
    Function ScaleDataGridViewSelectionConstrained(ByRef DGVObject As DataGridView, minimum_value As Single, maximum_value As Single, minimum_scale As Single, maximum_scale As Single) As Integer
        'scale all selected editable cells by the user specified value
        'do nothing if value in cell outside range of specified min and max values
        'do nothing if resulting value after scaling outside range of min and max values
        Dim DGVCell As DataGridViewCell
        Dim cell_count As Integer = 0
        Dim sInputString As String = ""
        Dim fScaleFactor As Single
        Dim fActiveValue As Single
        Dim fScaledValue As Single
        Dim fCellValue As Single
        Dim fCellValueTimesScaleFactor As Single
        Dim all_valid As Boolean

        cell_count = 0

        If DGVObject.SelectedCells Is Nothing OrElse DGVObject.SelectedCells.Count = 0 Then
            MyMsgBoxPrompt = "Warning:  No cell(s) selected.  Please select one or more cells to adjust."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Scale Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Function
        End If

        sInputString = Trim(CStr((InputBox("Enter a numeric scale factor:", "StateCU - Scale Data", "1.0"))))

        ' A blank entry, including a cancelled InputBox, ends the function quietly and returns 0.
        If sInputString = "" Then Exit Function

        If Single.TryParse(sInputString, fScaleFactor) = False Then
            MyMsgBoxPrompt = "Error:  Scale factor must be a numeric value."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Scale Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Function
        End If

        ' The factor's own bounds are checked before any cell is looked at, so a bad factor never
        ' reaches the grid.
        Select Case fScaleFactor
            Case Is < minimum_scale
                MyMsgBoxPrompt = "Error:  Scale factor can not be less than " & minimum_scale
                MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "StateCU - Scale Data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Function
            Case Is > maximum_scale
                MyMsgBoxPrompt = "Error:  Scale factor can not be greater than " & maximum_scale
                MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
                MyMsgBoxTitle = "StateCU - Scale Data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Function
        End Select

        'check for valid scaling of ALL active cells to be scaled
        all_valid = True
        ' Read-only cells, empty cells and cells that do not parse as numbers are skipped and do
        ' not block the scaling.
        For Each DGVCell In DGVObject.SelectedCells
            With DGVCell
                If .ReadOnly = False Then
                    If .Value IsNot Nothing AndAlso Single.TryParse(.Value.ToString, fActiveValue) Then
                        Select Case fActiveValue
                            ' -999 marks a missing value. This case must stay first: -999 is
                            ' usually below the minimum and would otherwise fail the whole
                            ' selection.
                            Case -999.0 'do nothing to missing values
                            Case Is >= minimum_value
                                Select Case fActiveValue
                                    Case Is <= maximum_value
                                        fScaledValue = fActiveValue * fScaleFactor
                                        Select Case fScaledValue
                                            Case Is >= minimum_value
                                                Select Case fScaledValue
                                                    Case Is <= maximum_value
                                                        'nothing
                                                    Case Else
                                                        all_valid = False
                                                End Select
                                            Case Else
                                                all_valid = False
                                        End Select
                                    Case Else
                                        all_valid = False
                                End Select
                            ' A value that is already outside the bounds before scaling also
                            ' blocks the scaling.
                            Case Else
                                all_valid = False
                        End Select
                    End If
                End If
            End With
        Next DGVCell

        If all_valid Then
            ' This pass repeats the same tests as the first pass, so it writes exactly the cells
            ' that the first pass approved.
            For Each DGVCell In DGVObject.SelectedCells
                With DGVCell
                    If .ReadOnly = False Then
                        If .Value IsNot Nothing AndAlso Single.TryParse(.Value.ToString, fCellValue) Then
                            Select Case fCellValue
                                Case -999.0 'do nothing to missing values
                                Case Is >= minimum_value
                                    Select Case fCellValue
                                        Case Is <= maximum_value
                                            fCellValueTimesScaleFactor = fCellValue * fScaleFactor
                                            Select Case fCellValueTimesScaleFactor
                                                Case Is >= minimum_value
                                                    Select Case fCellValueTimesScaleFactor
                                                        Case Is <= maximum_value
                                                            cell_count = cell_count + 1
                                                            ' The cell receives a Single, whatever text it held
                                                            ' before.
                                                            .Value = fCellValueTimesScaleFactor
                                                        Case Else
                                                            'do not set scaled the value
                                                    End Select
                                                Case Else
                                                    'do not set scaled the value
                                            End Select
                                    End Select
                                Case Else
                                    'do not set scaled the value
                            End Select
                        End If
                    End If
                End With
            Next DGVCell
        Else
            MyMsgBoxPrompt = "Error:  Unable to scale values because it would result in one or more invalid values.  Valid values are " & minimum_value & " to " & maximum_value & "."
            MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "StateCU - Scale Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Function
        End If

        Return cell_count

    End Function

    ''' <summary>
    ''' Pastes comma-separated clipboard data into the grid and returns the number of cells written.
    ''' Any rejection returns 0.
    ''' </summary>
    Function intPasteCSVObjectIntoDataGridView(ByRef CSVDataObject As IDataObject, ByRef MyDataGridView As DataGridView) As Integer
        Dim GoodPatternFlag As Boolean
        Dim strFirstRowArray() As String
        Dim strCSVArray() As String
        Dim strCSVContents As String
        Dim strSplitter As String() = {vbCr & vbLf}
        Dim maxRowIndex As Integer
        Dim tempString As String
        Dim DGVCell As DataGridViewCell
        Dim nCount As Integer
        Dim CellCount As Integer
        Dim minRowVal As Integer
        Dim maxRowVal As Integer
        Dim HaveValidRangeFlag As Boolean
        Dim ColFound As Boolean
        Dim ErrVal As Integer

        Dim MinColVal As Integer
        Dim maxColVal As Integer
        Dim maxColIndex As Integer

        Dim RowOffset As Integer
        Dim ColOffset As Integer
        Dim r As Integer
        Dim c As Integer

        CellCount = 0

        'check that the incoming data object contains what we need and is valid
        If CSVDataObject Is Nothing Then
            MsgBox("Warning: Could not paste data - invalid clipboard source object.", vbOKOnly)
            GoTo CleanUpAndExit
        End If
        If CSVDataObject.GetDataPresent(DataFormats.CommaSeparatedValue) = False Then
            MsgBox("Warning: Could not paste data - invalid clipboard source object.", vbOKOnly)
            GoTo CleanUpAndExit
        End If

        'load the incoming data object into a string
        'sometimes when data object is copied from an Excel range, the object does not have a Length property
        'need to handle this situation using a stream reader to load the object into the string
        GoodPatternFlag = False
        Try
            ' GetData can return a string or a stream. CStr fails on a stream, so the Catch block
            ' reads the stream instead and records that it did.
            strCSVContents = CStr(CSVDataObject.GetData(DataFormats.CommaSeparatedValue))
        Catch ee As Exception
            Dim objStream As StreamReader = New StreamReader(CType((CSVDataObject.GetData(DataFormats.CommaSeparatedValue)), Stream))
            strCSVContents = objStream.ReadToEnd()
            objStream.Close()
            GoodPatternFlag = True
        End Try

        'parse the data object stream into an CSV array
        strCSVArray = strCSVContents.Split(strSplitter, System.StringSplitOptions.RemoveEmptyEntries)
        If strCSVArray.Length = 0 Then
            MsgBox("Warning: Could not paste data - invalid clipboard source object.", vbOKOnly)
            GoTo CleanUpAndExit
        End If
        ' For stream data the last split entry is not counted as a row. For string data every
        ' entry counts. maxRowIndex is a row count, not an index.
        If GoodPatternFlag Then
            maxRowIndex = strCSVArray.Length - 1
        Else
            maxRowIndex = strCSVArray.Length
        End If
        tempString = strCSVArray(0)
        strFirstRowArray = tempString.Split(",")
        ' The column count comes from the first line only. Fields are split on every comma.
        maxColIndex = strFirstRowArray.Length

        ' A single value is written into every selected editable cell. A value that fails to
        ' convert skips only that cell.
        If maxRowIndex = 1 And maxColIndex = 1 Then
            'special case - paste single value into DataGridView
            For Each DGVCell In MyDataGridView.SelectedCells
                Try
                    With DGVCell
                        If .ReadOnly = False Then
                            .Value = Convert.ChangeType(strFirstRowArray(0), .ValueType)
                            CellCount = CellCount + 1
                        End If
                    End With
                Catch ex As Exception
                    'this one value can't be pasted.
                    'just skip it - no error handling
                End Try
            Next
        Else
            'if there is one selected cell, paste the values
            'if there are enough selected cells, check for proper geometry

            MinColVal = 0
            minRowVal = 0
            HaveValidRangeFlag = False
            Select Case MyDataGridView.SelectedCells.Count
                Case 0
                    MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target."
                    MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
                    MyMsgBoxTitle = "StateCU - Paste Data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    GoTo CleanUpAndExit

                ' With one selected cell, that cell becomes the upper-left anchor. The paste then
                ' spreads right and down from it and is clipped at the grid edges.
                Case 1
                    With MyDataGridView.SelectedCells.Item(0)
                        minRowVal = .RowIndex
                        MinColVal = .ColumnIndex
                    End With
                    If MyDataGridView(MinColVal, minRowVal).ReadOnly = True Then
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cell must be editable."
                        MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
                        MyMsgBoxTitle = "StateCU - Paste Data"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        GoTo CleanUpAndExit
                    End If
                    'if passes past here, paste the values into a range
                    HaveValidRangeFlag = True
                Case Else
                    With MyDataGridView.SelectedCells
                        'check - must be same number of cells
                        If .Count <> maxRowIndex * maxColIndex Then
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                            MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            ' Exit Select leaves HaveValidRangeFlag False, so the paste ends with
                            ' 0 at the check below.
                            Exit Select
                        End If
                        'check - if any are read only, reject paste
                        'then find minimum and maximum indices for selected cells
                        maxRowVal = -99999
                        ' These start values are sentinels, so the first selected cell sets both
                        ' the minimum and the maximum.
                        minRowVal = 99999
                        ColFound = False
                        For nCount = 0 To .Count - 1
                            If .Item(nCount).RowIndex > maxRowVal Then maxRowVal = .Item(nCount).RowIndex
                            If .Item(nCount).RowIndex < minRowVal Then minRowVal = .Item(nCount).RowIndex
                            ' Any read-only cell in the selection rejects the whole paste.
                            If .Item(nCount).ReadOnly Then ColFound = True
                        Next
                        If ColFound Then
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid target. Target cells must be editable."
                            MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Exit Select
                        End If

                        'check - must be consecutive
                        If maxRowIndex <> maxRowVal - minRowVal + 1 Then
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                            MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Exit Select
                        End If

                        'Now do same for cols
                        maxColVal = -99999
                        MinColVal = 99999
                        For nCount = 0 To .Count - 1
                            If .Item(nCount).ColumnIndex > maxColVal Then maxColVal = .Item(nCount).ColumnIndex
                            If .Item(nCount).ColumnIndex < MinColVal Then MinColVal = .Item(nCount).ColumnIndex
                        Next


                        If maxColIndex <> maxColVal - MinColVal + 1 Then
                            MyMsgBoxPrompt = "Error:  Unable to paste values. Source and destination ranges are different shape."
                            MyMsgBoxStyle = MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly
                            MyMsgBoxTitle = "StateCU - Paste Data"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            Exit Select
                        End If

                        ' If get here, then we have a valid same-shape range
                        HaveValidRangeFlag = True

                    End With
            End Select

            ' Any failed shape or editability check arrives here before any cell has been written.
            If HaveValidRangeFlag = False Then GoTo CleanUpAndExit

            'now load up the selected cells with the values
            'unlike STORET web services, expand the selected cell range
            'and clip to the row and col range
            ' this is how Excel works, too
            '

            'this logic assumes that we have a selected range of cells, starting at its upper left corner
            ' (minRowVal, MinColVal)
            'and that the selected range is adequate to cover the rectangular range of array elements included
            ' in the incoming cellArray

            'lets now just offsets from the upper left corner for each element of the selected range
            'and fill with array values, as available

            Dim flagArrayValuesFilled As Boolean

            flagArrayValuesFilled = True
            ErrVal = 0
            c = 0
            ' This pass checks every row before any cell is written, so one empty row rejects the
            ' whole paste. c stays 0, so the inner test always passes.
            For RowOffset = 0 To maxRowIndex - 1
                If c < maxRowIndex Then
                    If strCSVArray(RowOffset).Length > 0 Then
                        Try
                            strFirstRowArray = strCSVArray(RowOffset).Split(",")
                        Catch ee As Exception
                            flagArrayValuesFilled = False
                            ErrVal = 3
                        End Try
                    Else
                        flagArrayValuesFilled = False
                        ErrVal = 4
                    End If
                End If
            Next

            If flagArrayValuesFilled Then
                'now fill from this reference point for as many as we can
                For RowOffset = 0 To maxRowIndex - 1
                    r = minRowVal + RowOffset

                    ' Rows that fall below the last grid row are skipped instead of added.
                    If r > MyDataGridView.Rows.Count - 1 Then
                        GoTo skip_rows
                    End If
                    If strCSVArray(RowOffset).Length > 0 Then
                        Try
                            strFirstRowArray = strCSVArray(RowOffset).Split(",")
                            ' Each line is split on its own, so that line's field count sets how
                            ' many columns are written for that row.
                            For ColOffset = 0 To strFirstRowArray.Length - 1
                                ' Columns past the last grid column are dropped for this row.
                                If MinColVal + ColOffset > MyDataGridView.Columns.Count - 1 Then
                                    GoTo skip_cols
                                End If
                                With MyDataGridView.Item(MinColVal + ColOffset, r)
                                    ' Read-only cells inside the range are skipped without error
                                    ' and are not counted.
                                    If .ReadOnly = False Then
                                        ' Convert.ChangeType turns the text into the cell's value
                                        ' type. If it throws, the rest of this row is abandoned,
                                        ' but cells already written in the row keep their new
                                        ' values.
                                        .Value = Convert.ChangeType(strFirstRowArray(ColOffset), .ValueType)
                                        CellCount = CellCount + 1
                                    End If

                                End With
skip_cols:
                            Next
                        Catch ex As Exception
                            'the rest of this row can't be pasted - skip it
                        End Try
                    End If
skip_rows:
                Next
            Else
                Select Case ErrVal
                    Case 3
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                    Case 4
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                    Case Else
                        MyMsgBoxPrompt = "Error:  Unable to paste values. Invalid source data object."
                End Select

                MyMsgBoxStyle = MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation
                MyMsgBoxTitle = "StateCU - Paste Data"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                GoTo CleanUpAndExit
            End If
        End If

CleanUpAndExit:
        Return CellCount

    End Function


End Module
