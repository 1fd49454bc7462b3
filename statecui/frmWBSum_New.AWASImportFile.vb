Option Strict Off
Option Explicit On

Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWBSum_New
    Inherits System.Windows.Forms.Form

    '
    '  CreateAWASImportFileFromBinaryFile
    '
    Public Sub CreateAWASImportFileFromBinaryFile(ByVal MyFileName As String)

        ' Reads the whole binary file named in Text1 and refills the structure and field lists. It
        ' then writes a tab-delimited import file to MyFileName with pumping, deep percolation and
        ' surface-water return series for each exported structure. Both year lists must hold a
        ' selection before the call, and any read error shows a message and leaves the method.
        Dim iYear, iField As Integer
        Dim iTemp As Integer
        Dim sngValue As Single
        Dim dblValue As Double
        Dim cStrValue, cBinaryStrFile As String
        Dim cStrIDValue As String
        Dim iBinaryStrFile As Short
        Dim strDelta As Double
        Dim i, iSVar As Integer
        Dim iTSMonth, iBeginningNonPumpFieldIndex As Integer
        Dim iBeginningPumpFieldIndex, iTSFieldIndex As Integer

        Dim ExportFile As StreamWriter

        '  ok, read the far more complex time series binary file
        Dim vValue As New VB6.FixedLengthString(1)

        ' This is the number of time steps in the selected year range, so 3 years with NumTSA 12
        ' gives 36.
        NumTSToDisplay = (Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA
        ReDim varTSDataToDisplay(3, NumTSToDisplay, 1)
        ReDim cStrIDToDisplay(3, 1)
        ReDim cStrNameToDisplay(3, 1)
        ReDim cFieldNameToDisplay(3, 1)

        '  get file name to open
        cBinaryStrFile = Text1.Text

        '  get a free file and open the structure variable binary file (BD1)
        NumStrFldFileTuplesToDisplayTotal = 0
        iBinaryStrFile = FreeFile()
        ' Binary mode reads sequentially, so the five 4-byte Integer header values must be read in
        ' exactly the order below. Every later read depends on the position they leave. NumTSA
        ' serves as the number of time steps per year in the year arithmetic.
        FileOpen(iBinaryStrFile, cBinaryStrFile, OpenMode.Binary, OpenAccess.Read)
        'UPGRADE_WARNING: Get has a new behavior.
        FileGet(iBinaryStrFile, NumStr)
        'UPGRADE_WARNING: Get has a new behavior.
        FileGet(iBinaryStrFile, NumTS)
        'UPGRADE_WARNING: Get has a new behavior.
        FileGet(iBinaryStrFile, NumStrVar)
        'UPGRADE_WARNING: Get has a new behavior.
        FileGet(iBinaryStrFile, NumTSVar)
        'UPGRADE_WARNING: Get has a new behavior.
        FileGet(iBinaryStrFile, NumTSA)

        '  set up a good zero point and increment for the number of reads
        ReadDataFileHeaderRecordProgressBar.Minimum = 0
        ' The bar advances one step after the header, one after the time-series descriptors, and
        ' one per structure in each of the two record passes.
        ReadDataFileHeaderRecordProgressBar.Maximum = 2 + NumStr + NumStr
        ReadDataFileHeaderRecordProgressBar.Value = 0
        ReadDataFileHeaderRecordProgressBar.Visible = True
        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Each structure variable descriptor is read field by field in file order: a 1-byte type,
        ' a 4-byte length, a 24-byte name, a 4-byte report flag and a 60-byte header, 93 bytes in
        ' all. These arrays are not resized here and must already reach index NumStrVar.
        For i = 1 To NumStrVar
            StrVarType(i) = ""
            For iTemp = 1 To 1
                'UPGRADE_WARNING: Get has a new behavior.
                FileGet(iBinaryStrFile, byteValue)
                ' Chr maps each byte through the current ANSI code page. Fixed-width fields keep
                ' their padding and are trimmed only where they are compared or displayed.
                StrVarType(i) = StrVarType(i) & Chr(byteValue)
            Next iTemp
            'UPGRADE_WARNING: Get has a new behavior.
            FileGet(iBinaryStrFile, StrVarLen(i))
            StrVarName(i) = ""
            For iTemp = 1 To 24
                'UPGRADE_WARNING: Get has a new behavior.
                FileGet(iBinaryStrFile, byteValue)
                StrVarName(i) = StrVarName(i) & Chr(byteValue)
            Next iTemp
            'UPGRADE_WARNING: Get has a new behavior.
            FileGet(iBinaryStrFile, StrVarInReport(i))
            StrVarReportHeader(i) = ""
            For iTemp = 1 To ciStrVarReportHeaderLength    '  # of characters in the report header
                'UPGRADE_WARNING: Get has a new behavior.
                FileGet(iBinaryStrFile, byteValue)
                StrVarReportHeader(i) = StrVarReportHeader(i) & Chr(byteValue)
            Next iTemp
            ' Matching trims the name and ignores case. If no name matches, iStrIDField keeps the
            ' value it held before, and both the list entries and the export use it.
            If LCase(Trim(StrVarName(i))) = "structure id" Then iStrIDField = CShort(i)
            If LCase(Trim(StrVarName(i))) = "structure name" Then iStrNameField = CShort(i)
        Next i

        '  check the ts var list
        FieldListComboBox.Items.Clear()
        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

        FieldListCount = 0
        ' Each time-series descriptor is 1 + 4 + 24 + 4 + 10 = 43 bytes, with a 10-byte units
        ' field in place of the report header. The TSVar and FieldList arrays must already reach
        ' index NumTSVar.
        For i = 1 To NumTSVar
            TSVarType(i) = ""
            For iTemp = 1 To 1
                'UPGRADE_WARNING: Get has a new behavior.
                FileGet(iBinaryStrFile, byteValue)
                TSVarType(i) = TSVarType(i) & Chr(byteValue)
            Next iTemp
            'UPGRADE_WARNING: Get has a new behavior.
            FileGet(iBinaryStrFile, TSVarLen(i))
            TSVarName(i) = ""
            For iTemp = 1 To 24
                'UPGRADE_WARNING: Get has a new behavior.
                FileGet(iBinaryStrFile, byteValue)
                TSVarName(i) = TSVarName(i) & Chr(byteValue)
            Next iTemp
            'UPGRADE_WARNING: Get has a new behavior.
            FileGet(iBinaryStrFile, TSVarInReport(i))
            TSVarUnits(i) = ""
            For iTemp = 1 To 10
                'UPGRADE_WARNING: Get has a new behavior.
                FileGet(iBinaryStrFile, byteValue)
                TSVarUnits(i) = TSVarUnits(i) & Chr(byteValue)
            Next iTemp
            ' Only names that OKToDisplay accepts go into the field list. FieldListTSVarIndex
            ' keeps, for each list position counted from 1, the time-series variable that position
            ' stands for.
            If OKToDisplay(TSVarName(i)) Then
                FieldListCount = FieldListCount + 1
                FieldListTSVarIndex(FieldListCount) = i
                FieldListTSVarName(FieldListCount) = TSVarName(i)
                FieldListComboBox.Items.Add(FieldListTSVarName(FieldListCount))
            End If
            ' The year and structure index fields are found by name here and used only after all
            ' records are read. Without a match, the previous value is used.
            If LCase(Trim(TSVarName(i))) = "year" Then iYearField = CShort(i)
            If LCase(Trim(TSVarName(i))) = "structure index" Then iStructureIndexField = CShort(i)
        Next i

        '  first check the structure file
        ReDim varStructureData(NumStr, NumStrVar)
        StructureListComboBox.Items.Clear()
        StructureListComboBox.Items.Add((strAllStructures))
        ' Structure records follow the descriptors. Each structure holds one value per variable in
        ' descriptor order: "I" as a 4-byte Integer, "R" as a 4-byte Single and "C" as StrVarLen
        ' bytes. Any other type ends the read with a message.
        For iTemp = 1 To NumStr
            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
            For i = 1 To NumStrVar
                Select Case StrVarType(i)
                    Case "I"
                        Try
                            'UPGRADE_WARNING: Get has a new behavior.
                            FileGet(iBinaryStrFile, iField)
                        Catch ex As Exception
                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & ex.Message
                            MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                            MyMsgBoxTitle = "Check Binary Data File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            GoTo CloseFileFormatError
                        End Try
                        varStructureData(iTemp, i) = iField
                    Case "R"
                        Try
                            'UPGRADE_WARNING: Get has a new behavior.
                            FileGet(iBinaryStrFile, sngValue)
                        Catch ex As Exception
                            MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & ex.Message
                            MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                            MyMsgBoxTitle = "Check Binary Data File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            GoTo CloseFileFormatError
                        End Try
                        varStructureData(iTemp, i) = sngValue
                    Case "C"
                        cStrValue = ""
                        For iSVar = 1 To StrVarLen(i)
                            Try
                                'UPGRADE_WARNING: Get has a new behavior.
                                FileGet(iBinaryStrFile, byteValue)
                            Catch ex As Exception
                                MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & ex.Message
                                MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                MyMsgBoxTitle = "Check Binary Data File"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                GoTo CloseFileFormatError
                            End Try
                            cStrValue = cStrValue & Chr(byteValue)
                        Next iSVar
                        varStructureData(iTemp, i) = cStrValue
                    Case Else
                        '  Catch undocumented variable formats in the file.
                        MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                        MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                        MyMsgBoxTitle = "Check Binary Data File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        GoTo CloseFileFormatError
                End Select
            Next i
            ' Item 0 is the "All Structures" entry, so item k of the list is structure k in file
            ' order.
            StructureListComboBox.Items.Add((Trim(CStr(varStructureData(iTemp, iStrIDField))) & " (" & Trim(CStr(varStructureData(iTemp, iStrNameField))) & ")"))

        Next iTemp

        '  now set up a 2 part index structure to read in the huge
        '  time-series data set
        ReDim varTSData(NumStr, NumTS, NumTSVar)
        ReDim iStrIndexPointer(NumStr)

        For iTemp = 1 To NumStr
            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
            For iYear = 1 To NumTS
                For i = 1 To NumTSVar
                    Select Case TSVarType(i)
                        Case "I"
                            Try
                                'UPGRADE_WARNING: Get has a new behavior.
                                FileGet(iBinaryStrFile, iField)
                            Catch ex As Exception
                                MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & ex.Message
                                MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                MyMsgBoxTitle = "Check Binary Data File"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                GoTo CloseFileFormatError
                            End Try
                            varTSData(iTemp, iYear, i) = iField
                        Case "R"
                            Try
                                'UPGRADE_WARNING: Get has a new behavior.
                                FileGet(iBinaryStrFile, sngValue)
                            Catch ex As Exception
                                MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & ex.Message
                                MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                MyMsgBoxTitle = "Check Binary Data File"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                GoTo CloseFileFormatError
                            End Try
                            varTSData(iTemp, iYear, i) = sngValue
                        Case "C"
                            cStrValue = ""
                            For iTSMonth = 1 To TSVarLen(i)
                                Try
                                    'UPGRADE_WARNING: Get has a new behavior.
                                    FileGet(iBinaryStrFile, byteValue)
                                Catch ex As Exception
                                    MyMsgBoxPrompt = "Error reading StateCU binary time series data file." & vbNewLine & ex.Message
                                    MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                                    MyMsgBoxTitle = "Check Binary Data File"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    GoTo CloseFileFormatError
                                End Try
                                cStrValue = cStrValue & Chr(byteValue)
                            Next iTSMonth
                            varTSData(iTemp, iYear, i) = cStrValue
                        Case Else
                            '  Catch undocumented variable formats in the file.
                            MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                            MyMsgBoxTitle = "Check Binary Data File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            GoTo CloseFileFormatError
                    End Select
                Next i
            Next iYear
            ' Maps the structure index stored in each structure's first time step to that
            ' structure's position in the file; the export below takes each structure by its
            ' position. Every stored index must fall in 0 to NumStr or this assignment fails.
            iStrIndexPointer(varTSData(iTemp, 1, iStructureIndexField)) = iTemp
        Next iTemp

        '  note that the file begins with an 'empty' period
        iBeginYear = varTSData(1, 1, iYearField)
        ' Only whole years count, because Int drops a partial year. With NumTS 240 and NumTSA 12,
        ' the end year is the begin year plus 19.
        iEndYear = iBeginYear + Int((NumTS / NumTSA)) - 1

        'UPGRADE_WARNING: Close was upgraded to FileSystem.FileClose and has a new behavior.
        FileClose(iBinaryStrFile)
        ReadDataFileHeaderRecordProgressBar.Visible = False
        ReadDataFileHeaderRecordProgressBar.Value = 0
        ReadDataFileHeaderRecordProgressBar.Minimum = 0
        ' Each exported structure advances the bar once per month in each of its three series.
        ReadDataFileHeaderRecordProgressBar.Maximum = 3 * NumTS * NumStr
        ReadDataFileHeaderRecordProgressBar.Value = 0
        ReadDataFileHeaderRecordProgressBar.Visible = True

        '  set the number of structures to display to the number in the structure file
        NumStrToDisplay(1) = CShort(NumStr)
        NumStrToDisplay(2) = CShort(NumStr)
        NumStrToDisplay(3) = CShort(NumStr)

        '  expand the time series data to display array if necessary
        If UBound(varTSDataToDisplay, 3) < NumStr Then
            ReDim Preserve varTSDataToDisplay(3, NumTSToDisplay, NumStr)
            ReDim Preserve cStrIDToDisplay(3, NumStr)
            ReDim Preserve cStrNameToDisplay(3, NumStr)
            ReDim Preserve cFieldNameToDisplay(3, NumStr)
        End If

        '  find out what data is required
        iBeginTSIndex = 1 + (Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) - iBeginYear) * NumTSA
        iEndTSIndex = iBeginTSIndex + (Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA - 1

        ' New code to create import file for AWAS
        CompleteStateCUFileName(MyFileName)
        ' The StreamWriter replaces any existing file at this path.
        ExportFile = New StreamWriter(MyFileName)

        'First write the line with the year range
        ExportFile.WriteLine(iBeginYear.ToString() & vbTab & iEndYear.ToString() & vbTab & iBeginYear.ToString() & vbTab & iEndYear.ToString() & vbTab & "Monthly" & vbTab & "Calendar" & vbTab & "Show in Output")

        '  get next structure data
        For iStrIndex = 1 To NumStr
            ' Structures for which CheckForBasinStructure or CheckForSubBasinStructure returns
            ' True get no series and do not advance the progress bar.
            If Not CheckForBasinStructure(Trim(varStructureData(iStrIndex, iStrIDField).ToString), Trim(varStructureData(iStrIndex, iStrNameField).ToString)) And Not CheckForSubBasinStructure(Trim(varStructureData(iStrIndex, iStrIDField).ToString), Trim(varStructureData(iStrIndex, iStrNameField).ToString)) Then
                ' Each remaining structure yields three series with IDs ending in _pmp, _dp and
                ' _sw. Each series is a header line followed by one row per year, and only the
                ' pumping description is wrapped in double quotes.
                cStrIDValue = Trim(varStructureData(iStrIndex, iStrIDField).ToString) & "_pmp"

                If PumpingFieldIndex > 0 Then
                    cStrValue = "Structure " & Trim(varStructureData(iStrIndex, iStrIDField).ToString) & " " & Trim(varStructureData(iStrIndex, iStrNameField).ToString) & " Pumping (" & Trim(TSVarName(PumpingFieldIndex).ToString) & ")"
                Else
                    cStrValue = "Structure " & Trim(varStructureData(iStrIndex, iStrIDField).ToString) & " " & Trim(varStructureData(iStrIndex, iStrNameField).ToString) & " Pumping (zero - no pumping in this scenario)"
                End If

                'First write the lines containing the pumping data
                ExportFile.WriteLine(cStrIDValue & vbTab & Chr(34) & cStrValue & Chr(34) & vbTab & "0" & vbTab & "Well" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "Alluvial Aquifer" & vbTab & "0 (Partial Segments Off)" & vbTab & "0" & vbTab & "0" & vbTab & "1")
                iYear = 0
                iField = 0
                iTSFieldIndex = 0
                ' iTSFieldIndex restarts at 1 for each series and advances 12 per year. Rows
                ' therefore always start at the file's first time step and assume 12 steps per
                ' year; the year written is only a label counted from iBeginYear.
                For iYear = CInt(iBeginYear) To CInt(iEndYear)
                    cStrValue = CStr(iYear)
                    For iField = 1 To 12
                        iTSFieldIndex += 1
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                        ' The values depend on FoundPumpingField, while the label above depends on
                        ' PumpingFieldIndex. When FoundPumpingField is False, every month is
                        ' written as 0.0.
                        If FoundPumpingField = True Then

                            ' New code to replace by data from the core data file
                            sngValue = 0.0
                            ' TryParse leaves sngValue at 0 when the text does not parse, and -999
                            ' is also written as 0, so those entries reach the file as 0.0.
                            If Single.TryParse(varTSData(iStrIndex, iTSFieldIndex, PumpingFieldIndex).ToString(), sngValue) Then
                                If sngValue = -999.0 Then sngValue = 0.0
                            End If

                            ' Values are written with one decimal place and at least one integer
                            ' digit: 12.345 gives "12.3" and 0.04 gives "0.0". The decimal
                            ' separator follows the current culture.
                            cStrValue = cStrValue & vbTab & sngValue.ToString("#####0.0")
                        Else
                            cStrValue = cStrValue & vbTab & "0.0"
                        End If
                    Next iField
                    ExportFile.WriteLine(cStrValue)
                Next iYear

                'New code to export the part of the unused supply that is not returned to the stream as Deep Percolation
                cStrIDValue = Trim(varStructureData(iStrIndex, iStrIDField).ToString) & "_dp"
                ' The label shows the complement of SWReturnPercentage, so 30 gives "70.0% of".
                cStrValue = "Structure " & Trim(varStructureData(iStrIndex, iStrIDField).ToString) & " " & Trim(varStructureData(iStrIndex, iStrNameField).ToString) & " Deep Perc (" & (100.0 - CDbl(SWReturnPercentage)).ToString("##0.0") & "% of " & Trim(TSVarName(UnusedFieldIndex).ToString) & ")"

                'New code to write the lines containing the structure data
                ExportFile.WriteLine(cStrIDValue & vbTab & cStrValue & vbTab & "0" & vbTab & "Recharge" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "Alluvial Aquifer" & vbTab & "0 (Partial Segments Off)" & vbTab & "0" & vbTab & "0" & vbTab & "1")

                iTSFieldIndex = 0
                For iYear = CInt(iBeginYear) To CInt(iEndYear)
                    cStrValue = CStr(iYear)
                    For iField = 1 To 12
                        iTSFieldIndex += 1
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                        'New code to replace by data from the core data file
                        sngValue = 0.0
                        If Single.TryParse(varTSData(iStrIndex, iTSFieldIndex, UnusedFieldIndex).ToString(), sngValue) Then
                            If sngValue = -999.0 Then sngValue = 0.0
                        End If

                        ' Deep percolation and surface-water return split the same unused value.
                        ' With SWReturnPercentage 30 and an unused value of 100, this writes 70.0
                        ' and the return series below writes 30.0, so the two add up to the unused
                        ' value before rounding.
                        cStrValue = cStrValue & vbTab & (((1.0 - (CDbl(SWReturnPercentage) / 100.0)) * sngValue)).ToString("#####0.0")
                    Next iField
                    ExportFile.WriteLine(cStrValue)
                Next iYear

                cStrIDValue = Trim(varStructureData(iStrIndex, iStrIDField).ToString) & "_sw"
                cStrValue = "Structure " & Trim(varStructureData(iStrIndex, iStrIDField).ToString) & " " & Trim(varStructureData(iStrIndex, iStrNameField).ToString) & " SW Return (" & SWReturnPercentage.ToString("##0.0") & "% of " & Trim(TSVarName(UnusedFieldIndex).ToString) & ")"

                'New code to write the lines containing the structure data
                ExportFile.WriteLine(cStrIDValue & vbTab & cStrValue & vbTab & "0" & vbTab & "Recharge" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "Alluvial Aquifer" & vbTab & "0 (Partial Segments Off)" & vbTab & "0" & vbTab & "0" & vbTab & "1")

                iTSFieldIndex = 0
                For iYear = CInt(iBeginYear) To CInt(iEndYear)
                    cStrValue = CStr(iYear)
                    For iField = 1 To 12
                        iTSFieldIndex += 1
                        ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1

                        'New code to replace by data from the core data file
                        sngValue = 0.0
                        If Single.TryParse(varTSData(iStrIndex, iTSFieldIndex, UnusedFieldIndex).ToString(), sngValue) Then
                            If sngValue = -999.0 Then sngValue = 0.0
                        End If

                        cStrValue = cStrValue & vbTab & ((CDbl(SWReturnPercentage) / 100.0 * sngValue)).ToString("#####0.0")
                    Next iField
                    ExportFile.WriteLine(cStrValue)
                Next iYear
            End If
        Next iStrIndex

        ExportFile.Flush()
        ExportFile.Close()

        ReadDataFileHeaderRecordProgressBar.Visible = False
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

CloseFileFormatError:
        FileClose(iBinaryStrFile)
        ReadDataFileHeaderRecordProgressBar.Visible = False
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

    End Sub

End Class
