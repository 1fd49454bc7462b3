' Builds the arrays behind the data view by walking the rows of DataViewOptionsFlexGrid and taking
' values for each row's file, structure choice and field from a binary time series file. Whenever
' a row names a different file from the row before, that whole file is loaded into shared
' form-level arrays, and the field and structure combo boxes are refilled. The loaded data holds a
' header of counts, the variable definitions, each structure's attributes and every time step.
' Each row is then served from memory, for all structures or one matched structure, over the years
' chosen in BeginYearList and EndYearList. Results go to varTSDataToDisplay and the ID, name and
' field-name arrays, indexed by grid row, and a read failure shows a message, closes the file and
' leaves those arrays partly filled.
Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------
    ' NewWBSum_DataView
    '
    ' 11/28/05 Move from NEW_WBSum.frm
    '
    '------------------------------------------------------------------------------
    '11/08/06 Modified CreateOutputArrayFromDataView so not to
    '         overwrite varTSDataToDisplay 
    '------------------------------------------------------------------------------

    'StrVar structures

    'TSVar structures

    'Used for creating a particular array for display in the edit view

    'FieldList are fields from different file by may or may not be checked to be viewed

    Public Sub CreateOutputArrayFromDataView()
        '------------------------------------------------------------------------------
        ' CreateOutputArrayFromDataView
        '
        ' 2/8/05 removed rt, sm, tw, am, im, and ct from code since Access has been removed.
        ' 2/11/05 rewrote to create multiple structure report for each structure in one report

        '------------------------------------------------------------------------------
        Dim i As Integer

        ' Scratch holders for one character value, one Integer and one Single value read from the
        ' file; each value is copied into the data arrays before the next read reuses the holder.
        Dim s As String
        Dim k As Single

        Dim cBinaryFileName As String
        Dim iBinaryFileNumber As Short
        Dim iRecord As Short
        Dim iStrVarNumber As Integer
        Dim iTSVarNumber As Integer
        Dim iByte As Integer
        Dim iTS As Integer
        Dim iStr As Integer
        Dim iTSIndex As Integer

        ' Declared but not referenced anywhere in this method.
        Dim cBuffer As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)

        ' Number of time steps per row in the chosen year span. NumTSA must already hold the steps
        ' per year from an earlier header read, because no file has been opened yet at this point.
        ' With years 1995 to 1996 and NumTSA = 12, this gives (1996 - 1995 + 1) * 12 = 24.
        NumTSToDisplay = CInt(((Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA))

        ' A plain ReDim discards any earlier display data. The third dimension starts at 1 to hold
        ' one structure per row, and it is grown further down only when a row asks for all
        ' structures.
        ReDim varTSDataToDisplay(NumDataViewRecords, NumTSToDisplay, 1)  '10/27/04 added 1 to varTSDataToDisplay 3rd dim
        ReDim cStrIDToDisplay(NumDataViewRecords, 1) 'were 1
        ReDim cStrNameToDisplay(NumDataViewRecords, 1)
        ReDim cFieldNameToDisplay(NumDataViewRecords, 1)

        '10/27/04 Assume TS file and structure location are constant in a given column
        cBinaryFileName = ""
        ' Reset so the running total counts only the rows handled in this call; each row adds
        ' either 1 or NumStr to it.
        NumStrFldFileTuplesToDisplayTotal = 0

        ' Rows are 1-based because grid row 0 is not read here. Column 7 holds the file path,
        ' column 2 the structure choice and column 4 the field name.
        For iRecord = 1 To NumDataViewRecords
            With DataViewOptionsFlexGrid
                ' cBinaryFileName was cleared just above, so the first row with a non-blank path
                ' always loads its file. Later rows that repeat the same path reuse the arrays
                ' already in memory.
                If .get_TextMatrix(iRecord, 7) <> cBinaryFileName Then
                    cBinaryFileName = .get_TextMatrix(iRecord, 7)
                    '*****************************************************************************
                    'Reads Header Information of StateCU Binary File
                    '******************************************************************************
                    iBinaryFileNumber = CShort(FreeFile())
                    ' Binary mode reads the file in the order it is stored, so every FileGet below
                    ' must run in exactly the file's layout order, or all later values shift.
                    FileOpen(iBinaryFileNumber, cBinaryFileName, OpenMode.Binary, OpenAccess.Read)
                    FileGet(iBinaryFileNumber, NumStr) '>>>>>Necessary out of sequence becase
                    FileGet(iBinaryFileNumber, NumTS) 'Header Information is read before correct order is known
                    FileGet(iBinaryFileNumber, NumStrVar)
                    FileGet(iBinaryFileNumber, NumTSVar)
                    FileGet(iBinaryFileNumber, NumTSA)
                    ReadDataFileHeaderRecordProgressBar.Minimum = 0
                    ' One step after the header, one after the time series definitions, and one
                    ' per structure in each of the two data passes. For example, 50 structures
                    ' give 2 + 50 + 50 = 102.
                    ReadDataFileHeaderRecordProgressBar.Maximum = 2 + NumStr + NumStr
                    ReadDataFileHeaderRecordProgressBar.Value = 0
                    ReadDataFileHeaderRecordProgressBar.Visible = True
                    ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' Each structure variable definition is a 1-byte type code, a length, a
                    ' 24-byte name, an in-report flag and a report header of
                    ' ciStrVarReportHeaderLength bytes, read field by field.
                    For iStrVarNumber = 1 To NumStrVar
                        StrVarType(iStrVarNumber) = ""
                        ' A one-pass loop that reads a single byte; the resulting character is
                        ' matched later against "I", "R" and "C".
                        For iByte = 1 To 1
                            Call FileGet(iBinaryFileNumber, byteValue)
                            StrVarType(iStrVarNumber) = StrVarType(iStrVarNumber) & Chr(byteValue)
                        Next iByte
                        ' The length is used only for "C" variables, as the number of bytes to
                        ' read for each value.
                        Call FileGet(iBinaryFileNumber, StrVarLen(iStrVarNumber))
                        StrVarName(iStrVarNumber) = ""
                        For iByte = 1 To 24
                            Call FileGet(iBinaryFileNumber, byteValue)
                            StrVarName(iStrVarNumber) = StrVarName(iStrVarNumber) & Chr(byteValue)
                        Next iByte
                        Call FileGet(iBinaryFileNumber, StrVarInReport(iStrVarNumber))
                        StrVarReportHeader(iStrVarNumber) = ""
                        For iByte = 1 To ciStrVarReportHeaderLength
                            FileGet(iBinaryFileNumber, byteValue)
                            StrVarReportHeader(iStrVarNumber) = StrVarReportHeader(iStrVarNumber) & Chr(byteValue)
                        Next iByte
                        ' The positions of the structure ID and name variables are found by
                        ' trimmed, case-insensitive name. They are used later to label structures
                        ' and to match the grid's structure text.
                        If LCase(Trim(StrVarName(iStrVarNumber))) = "structure id" Then iStrIDField = CShort(iStrVarNumber)
                        If LCase(Trim(StrVarName(iStrVarNumber))) = "structure name" Then iStrNameField = CShort(iStrVarNumber)
                    Next iStrVarNumber

                    ' The field list is rebuilt from the newly loaded file, so it always reflects
                    ' the most recently opened file.
                    FieldListComboBox.Items.Clear()
                    ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                    FieldListCount = 0 '3/18/02
                    ' Each time series definition has the same layout as a structure definition,
                    ' except that a 10-byte units string takes the place of the report header.
                    For iTSVarNumber = 1 To NumTSVar
                        TSVarType(iTSVarNumber) = ""
                        For iByte = 1 To 1
                            Call FileGet(iBinaryFileNumber, byteValue)
                            TSVarType(iTSVarNumber) = TSVarType(iTSVarNumber) & Chr(byteValue)
                        Next iByte
                        Call FileGet(iBinaryFileNumber, TSVarLen(iTSVarNumber))
                        TSVarName(iTSVarNumber) = ""
                        For iByte = 1 To 24
                            Call FileGet(iBinaryFileNumber, byteValue)
                            TSVarName(iTSVarNumber) = TSVarName(iTSVarNumber) & Chr(byteValue)
                        Next iByte
                        Call FileGet(iBinaryFileNumber, TSVarInReport(iTSVarNumber))
                        TSVarUnits(iTSVarNumber) = ""
                        For iByte = 1 To 10
                            FileGet(iBinaryFileNumber, byteValue)
                            TSVarUnits(iTSVarNumber) = TSVarUnits(iTSVarNumber) & Chr(byteValue)
                        Next iByte

                        'Field names are in file regardless in tsv file, but not show here unless all months and !rt file

                        If OKToDisplay(TSVarName(iTSVarNumber)) Then
                            ' FieldListTSVarIndex maps a position in the combo box list back to
                            ' the variable's number in the file. This is needed because
                            ' OKToDisplay may skip some variables, so the two numberings can
                            ' differ.
                            FieldListCount = FieldListCount + CShort(1) '3/18/02
                            FieldListTSVarIndex(FieldListCount) = CShort(iTSVarNumber) '3/18/02
                            FieldListTSVarName(FieldListCount) = TSVarName(iTSVarNumber)  '3/18/2002
                            FieldListComboBox.Items.Add(FieldListTSVarName(FieldListCount)) '3/18/2002
                        End If

                        ' The year field supplies iBeginYear below, and the structure index field
                        ' fills iStrIndexPointer; both are looked up by trimmed, case-insensitive
                        ' name.
                        If LCase(Trim(TSVarName(iTSVarNumber))) = "year" Then iYearField = CShort(iTSVarNumber) 'Loading for next dimentions.
                        If LCase(Trim(TSVarName(iTSVarNumber))) = "structure index" Then iStructureIndexField = CShort(iTSVarNumber)
                    Next iTSVarNumber

                    ' Rows are structure positions in the file and columns are structure variable
                    ' numbers. The ReDim clears values left from a previously loaded file.
                    ReDim varStructureData(NumStr, NumStrVar)

                    StructureListComboBox.Items.Clear()
                    ' The all-structures entry goes first, so structure n from the file ends up at
                    ' combo box index n.
                    StructureListComboBox.Items.Add(strAllStructures)
                    For iStr = 1 To NumStr
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        For iStrVarNumber = 1 To NumStrVar
                            ' Each value's type code chooses how it is read: "I" as an Integer (4
                            ' bytes), "R" as a Single (4 bytes), and "C" as StrVarLen bytes joined
                            ' into a string. Any other code stops the load.
                            Select Case StrVarType(iStrVarNumber)
                                Case "I"
                                    Try
                                        FileGet(iBinaryFileNumber, i)
                                    Catch exc As Exception
                                        MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & exc.Message
                                        MyMsgBoxStyle = MsgBoxStyle.Critical
                                        MyMsgBoxTitle = "Check Binary Data File"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        GoTo READ_ERROR
                                    End Try
                                    varStructureData(iStr, iStrVarNumber) = i
                                Case "R"
                                    Try
                                        FileGet(iBinaryFileNumber, k)
                                    Catch exc As Exception
                                        MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & exc.Message
                                        MyMsgBoxStyle = MsgBoxStyle.Critical
                                        MyMsgBoxTitle = "Check Binary Data File"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        GoTo READ_ERROR
                                    End Try
                                    varStructureData(iStr, iStrVarNumber) = k
                                Case "C" 'character
                                    s = ""
                                    For iByte = 1 To StrVarLen(iStrVarNumber)
                                        Try
                                            FileGet(iBinaryFileNumber, byteValue)
                                        Catch exc As Exception
                                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & exc.Message
                                            MyMsgBoxStyle = MsgBoxStyle.Critical
                                            MyMsgBoxTitle = "Check Binary Data File"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            GoTo READ_ERROR
                                        End Try
                                        s = s & Chr(byteValue)
                                    Next iByte
                                    varStructureData(iStr, iStrVarNumber) = s
                                Case Else
                                    MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Binary Data File"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    GoTo READ_ERROR
                            End Select
                        Next iStrVarNumber
                        ' This "ID (Name)" text is the same format that the single-structure
                        ' branch compares against grid column 2. Changing one without the other
                        ' breaks the match.
                        StructureListComboBox.Items.Add(Trim(varStructureData(iStr, iStrIDField)) & " (" & Trim(varStructureData(iStr, iStrNameField)) & ")")
                    Next iStr

                    ' Holds the entire file: for each structure, for each time step, every time
                    ' series variable. The per-structure blocks follow the structure section in
                    ' the file.
                    ReDim varTSData(NumStr, NumTS, NumTSVar)
                    ReDim iStrIndexPointer(NumStr)
                    'Added following 11/20/01 -- fills time series data an array with the whole time series file
                    For iStr = 1 To NumStr
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        ' For each structure, the time steps are stored one after another, and
                        ' within each step every variable is stored in definition order.
                        For iTS = 1 To NumTS
                            For iTSVarNumber = 1 To NumTSVar
                                Select Case TSVarType(iTSVarNumber)
                                    Case "I"
                                        Try
                                            FileGet(iBinaryFileNumber, i)
                                        Catch exc As Exception
                                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & exc.Message
                                            MyMsgBoxStyle = MsgBoxStyle.Critical
                                            MyMsgBoxTitle = "Check Binary Data File"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            GoTo READ_ERROR
                                        End Try
                                        varTSData(iStr, iTS, iTSVarNumber) = i
                                    Case "R"
                                        Try
                                            FileGet(iBinaryFileNumber, k)
                                        Catch exc As Exception
                                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & exc.Message
                                            MyMsgBoxStyle = MsgBoxStyle.Critical
                                            MyMsgBoxTitle = "Check Binary Data File"
                                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                            GoTo READ_ERROR
                                        End Try
                                        varTSData(iStr, iTS, iTSVarNumber) = k
                                    Case "C" 'character
                                        s = ""
                                        For iByte = 1 To TSVarLen(iTSVarNumber)
                                            Try
                                                FileGet(iBinaryFileNumber, byteValue)
                                            Catch exc As Exception
                                                MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & exc.Message
                                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                                MyMsgBoxTitle = "Check Binary Data File"
                                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                                GoTo READ_ERROR
                                            End Try
                                            s = s & Chr(byteValue)
                                        Next iByte
                                        varTSData(iStr, iTS, iTSVarNumber) = s

                                    Case Else
                                        MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                                        MyMsgBoxStyle = MsgBoxStyle.Critical
                                        MyMsgBoxTitle = "Check Binary Data File"
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                        GoTo READ_ERROR
                                End Select
                            Next iTSVarNumber
                        Next iTS
                        ' Maps the structure index value stored at a structure's first time step
                        ' to that structure's row in varTSData. The stored value must therefore
                        ' lie within 0 to NumStr.
                        iStrIndexPointer(varTSData(iStr, 1, iStructureIndexField)) = iStr
                    Next iStr
                    'end of mod 11/20/01
                    iBeginYear = varTSData(1, 1, iYearField) ' more effective since NumTSA = 12 and not often changes
                    ' Only whole years are counted. For example, NumTS = 120 with NumTSA = 12 and
                    ' a start of 1990 gives an end year of 1990 + 10 - 1 = 1999.
                    iEndYear = CShort(iBeginYear + Int(NumTS / NumTSA) - 1)

                    '*******************************************************************************
                    FileClose(iBinaryFileNumber)
                    'Reset header record ProgressBar
                    ReadDataFileHeaderRecordProgressBar.Visible = False
                    ReadDataFileHeaderRecordProgressBar.Value = 0
                    '*******************************************************************************
                End If

                ' Column 2 holds either the all-structures entry or one structure's "ID (Name)"
                ' text from StructureListComboBox.
                If .get_TextMatrix(iRecord, 2) = strAllStructures Then 'Add more

                    ReadDataFileHeaderRecordProgressBar.Minimum = 0
                    ' Sized to the steps counted below: for each structure, one step per time
                    ' series variable checked and one per copied time step.
                    ReadDataFileHeaderRecordProgressBar.Maximum = (NumTSVar + NumTS) * NumStr
                    ReadDataFileHeaderRecordProgressBar.Value = 0
                    ReadDataFileHeaderRecordProgressBar.Visible = True

                    NumStrToDisplay(iRecord) = CShort(NumStr)
                    NumStrFldFileTuplesToDisplayTotal = CShort(NumStrFldFileTuplesToDisplayTotal + NumStrToDisplay(iRecord))
                    ' In VB.NET, ReDim Preserve may change only the last dimension, which is the
                    ' only one grown here. This keeps the values already copied for earlier rows
                    ' while making room for NumStr structures.
                    If UBound(varTSDataToDisplay, 3) < CInt(NumStr) Then
                        'if less than NumStr, too small to contain next stret of data, so redim array
                        ReDim Preserve varTSDataToDisplay(NumDataViewRecords, NumTSToDisplay, NumStr)
                        ReDim Preserve cStrIDToDisplay(NumDataViewRecords, NumStr)
                        ReDim Preserve cStrNameToDisplay(NumDataViewRecords, NumStr)
                        ReDim Preserve cFieldNameToDisplay(NumDataViewRecords, NumStr)
                    End If

                    ' Turns the chosen years into 1-based time step positions in the file. For a
                    ' file starting in 1990 with NumTSA = 12, choosing 1995 to 1996 gives 1 + 5 *
                    ' 12 = 61 through 61 + 2 * 12 - 1 = 84.
                    iBeginTSIndex = CInt(1 + (Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) - iBeginYear) * NumTSA)
                    iEndTSIndex = CInt(iBeginTSIndex + (Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA - 1)

                    ' Here the display slot equals the structure's position in the file, so slot n
                    ' holds structure n.
                    For iStrIndex = 1 To NumStr
                        cStrIDToDisplay(iRecord, iStrIndex) = Trim(varStructureData(iStrIndex, iStrIDField))
                        cStrNameToDisplay(iRecord, iStrIndex) = Trim(varStructureData(iStrIndex, iStrNameField))
                        '12/6/04 was finding column rather inneficiently, so replaced for
                        For iTSVarNumber = 1 To NumTSVar
                            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                            ' This compares the untrimmed 24-byte name with the grid text, so a
                            ' match needs the cell to hold the name exactly as read, padding
                            ' included. Only the trimmed form is stored for display.
                            If TSVarName(iTSVarNumber) = .get_TextMatrix(iRecord, 4) Then 'found column iColIndex
                                iColIndex = CShort(iTSVarNumber)
                                cFieldNameToDisplay(iRecord, iStrIndex) = Trim(TSVarName(iTSVarNumber))
                            End If
                        Next iTSVarNumber
                        '*****************************************************************
                        'structure iStrIndex is its position in the file, which is its row of varTSData
                        '*****************************************************************
                        iTS = 0
                        ' iTS counts from 1, so the display array always starts at slot 1,
                        ' whatever the offset of the first chosen year within the file.
                        For iTSIndex = iBeginTSIndex To iEndTSIndex
                            iTS = iTS + 1

                            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                            '*****************************************************************
                            'structure iStrIndex is its position in the file, which is its row of varTSData
                            '*****************************************************************
                            varTSDataToDisplay(iRecord, iTS, iStrIndex) = varTSData(iStrIndex, iTSIndex, iColIndex)
                        Next iTSIndex
                    Next iStrIndex
                Else 'Add More
                    'set progress bar for number of records to be read
                    ReadDataFileHeaderRecordProgressBar.Minimum = 0
                    ' Counts one step per structure compared, one per variable checked, and one
                    ' per time step copied.
                    ReadDataFileHeaderRecordProgressBar.Maximum = NumTSVar + NumTS + NumStr
                    ReadDataFileHeaderRecordProgressBar.Value = 0
                    ReadDataFileHeaderRecordProgressBar.Visible = True

                    ' A row for a single structure always uses display slot 1, so it fits within
                    ' the initial third dimension of 1.
                    NumStrToDisplay(iRecord) = 1
                    NumStrFldFileTuplesToDisplayTotal = CShort(NumStrFldFileTuplesToDisplayTotal + NumStrToDisplay(iRecord))

                    For iStr = 1 To NumStr
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        ' The structure is found by rebuilding the "ID (Name)" text for each
                        ' structure in the file and comparing it with grid column 2. iStrIndex
                        ' then holds that structure's row in varTSData.
                        If .get_TextMatrix(iRecord, 2) = Trim(varStructureData(iStr, iStrIDField)) & " (" & Trim(varStructureData(iStr, iStrNameField)) & ")" Then
                            iStrIndex = CShort(iStr)
                            cStrIDToDisplay(iRecord, 1) = Trim(varStructureData(iStr, iStrIDField))
                            cStrNameToDisplay(iRecord, 1) = Trim(varStructureData(iStr, iStrNameField))
                        End If
                    Next iStr

                    ' The same untrimmed name comparison as in the all-structures branch decides
                    ' which file variable iColIndex refers to.
                    For iTSVarNumber = 1 To NumTSVar
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        If TSVarName(iTSVarNumber) = .get_TextMatrix(iRecord, 4) Then 'found column iColIndex
                            iColIndex = CShort(iTSVarNumber)
                            cFieldNameToDisplay(iRecord, 1) = Trim(TSVarName(iTSVarNumber))
                        End If
                    Next iTSVarNumber

                    iBeginTSIndex = CInt(1 + (Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) - iBeginYear) * NumTSA)
                    iEndTSIndex = CInt(iBeginTSIndex + (Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA - 1)
                    iTS = 0
                    For iTSIndex = iBeginTSIndex To iEndTSIndex
                        iTS = iTS + 1

                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        '*****************************************************************
                        'structure iStrIndex is its position in the file, which is its row of varTSData
                        '*****************************************************************
                        '4/19/06 for GUI WB or other that have data more recent than iBeginTSIndex
                        varTSDataToDisplay(iRecord, iTS, 1) = varTSData(iStrIndex, iTSIndex, iColIndex)
                    Next iTSIndex
                End If
                ' The progress bar is reset after every row, because each branch sets its own
                ' maximum.
                ReadDataFileHeaderRecordProgressBar.Value = 0

            End With
        Next iRecord

        ' Reached after every row has been handled; the bar is hidden and the normal cursor
        ' restored.
        ReadDataFileHeaderRecordProgressBar.Visible = False

        System.Windows.Forms.Cursor.Current = Cursors.Default
        ' Leaves before the error label, so the cleanup below runs only after a failed read.
        Exit Sub
' Reached only through GoTo from the file read loops, while the binary file is still open, after
' the message box has been closed.
READ_ERROR:
        FileClose(iBinaryFileNumber)
        ReadDataFileHeaderRecordProgressBar.Visible = False
        ReadDataFileHeaderRecordProgressBar.Value = 0
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

End Class
