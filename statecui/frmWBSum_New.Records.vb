Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmWBSum_New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Width in bytes of each string variable's report header in the file header.
    ''' </summary>
    Private Const ciStrVarReportHeaderLength As Integer = 60 '---local variables
    'StrVar arrays
    'StrVar report header
    'StrVar variables in the BinaryDataFile
    'TSVar arrays
    'TSVar variables in the BinaryDataFile
    'Miscellaneous flags and variables
    'maximum constant numbers
    Private Const strDefault As String = "[double-click here]"
    Private Const strAllStructures As String = "All Structures"
    Private Const MaxNumStrSTMReport As Integer = 1000
    ''' <summary>
    ''' Enforced by the Add Record button only.
    ''' </summary>
    Private Const MaxNumDataViewRecords As Integer = 200 '---added 7/30/02

    Private Sub AddRecordCommandButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddRecordCommandButton.Click
        If Text1.Text = "" Then
            MyMsgBoxPrompt = "Must select a StateCU binary file (*.BD1) data source before adding rows."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If
        'Test for maximum number of records
        If NumDataViewRecords >= MaxNumDataViewRecords Then
            MyMsgBoxPrompt = "A maximum of " & CStr(MaxNumDataViewRecords) & " data records can be added to the report."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If
        ' The extra parentheses pass a copy, so the ByRef parameter cannot write back into
        ' Text1.Text.
        AddRecordRoutine((Text1.Text))
    End Sub
    ''' <summary>
    ''' No record limit is checked here; callers must keep NumDataViewRecords below
    ''' MaxNumDataViewRecords, as the Add button does. Grid row N holds record N, with row 0 as the
    ''' header.
    ''' </summary>
    Public Sub AddRecordRoutine(ByRef DataSourceFileName As String)
        '---Add a record to the dataview   Added 6/26/02
        '---CU Structure ----------------------------------------------
        '---Month -----------------------------------------------------
        '---Values ----------------------------------------------------
        '---StateCU Output File----------------------------------------
        '---Set the DirtyFlag
        DirtyFlag = True
        '---Increment the number of dataview records
        NumDataViewRecords = NumDataViewRecords + 1
        '---Reset Status Bar label
        With StatusBarLabel
            .Text = "After selecting the time series data, select the time period and then choose a graph, summary report or table."
        End With
        '---Set up the DataViewOptionsFlexGrid
        With DataViewOptionsFlexGrid
            '---Rows
            .Rows = NumDataViewRecords + 1
            '---Go to last row
            .Row = .Rows - 1
            '---Column 0
            .Col = 0
            .CellFontBold = True
            .CellAlignment = 4
            '---Column 1
            .Col = 1
            ' The fixed-text columns 1, 3, 5, 6 and 7 take the system's inactive-border colour, so
            ' they follow the colour scheme, while columns 2 and 4, which hold the double-click
            ' prompt, stay white.
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black
            '---Column 2
            .Col = 2
            .CellBackColor = System.Drawing.Color.White
            .CellForeColor = System.Drawing.Color.Black
            '---Column 3
            .Col = 3
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black
            '---Column 4
            .Col = 4
            .CellBackColor = System.Drawing.Color.White
            .CellForeColor = System.Drawing.Color.Black
            '---Column 5
            .Col = 5
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black
            '---Column 6
            .Col = 6
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black
            '---Column 7
            .Col = 7
            .CellBackColor = System.Drawing.SystemColors.InactiveBorder
            .CellForeColor = System.Drawing.Color.Black
            '---Last row, Column 0
            .set_TextMatrix(NumDataViewRecords, 0, NumDataViewRecords)
            '---Last row, Column 1
            .set_TextMatrix(NumDataViewRecords, 1, "CU Structure")
            '---Last row, Column 2
            .set_TextMatrix(NumDataViewRecords, 2, strDefault)
            '---Last row, Column 3
            .set_TextMatrix(NumDataViewRecords, 3, "Month")
            '---Last row, Column 4
            .set_TextMatrix(NumDataViewRecords, 4, strDefault)
            '---Last row, Column 5
            .set_TextMatrix(NumDataViewRecords, 5, "")
            '---Last row, Column 6
            .set_TextMatrix(NumDataViewRecords, 6, "StateCU Output")
            '---Last row, Column 7
            .set_TextMatrix((NumDataViewRecords), 7, DataSourceFileName)
            '---Enable the Grid
            .Enabled = True
        End With
    End Sub
    Public Sub ReadFileHeaderIntoControlLists(ByRef DataSourceFileName As String)
        '---Handle the read file based on the file type
        Dim strValue As String
        Dim iFile As Short
        Dim iVar As Short
        Dim c As Short
        Dim l As Integer
        Dim sValue As Single
        Dim p As New VB6.FixedLengthString(1)
        '---NOTE: The following is all the code that currently resides in the
        '---file open routine
        '---Initialize a temporary variable holding the control file
        Dim s As Integer
        Dim j As Integer
        'Open the binary data file for reading
        iFile = FreeFile
        FileOpen(iFile, DataSourceFileName, OpenMode.Binary, OpenAccess.Read)
        'Read the file header data in order
        FileGet(iFile, NumStr)
        FileGet(iFile, NumTS)
        FileGet(iFile, NumStrVar)
        FileGet(iFile, NumTSVar)
        FileGet(iFile, NumTSA)
        '---Initialize progress bar
        With DataViewOptionsFlexGrid
            ''*** Change to local progress bar 12/6/2005
            ReadDataFileHeaderRecordProgressBar.Minimum = 0
            ' The maximum counts one tick per step of the four loops below: NumStrVar header
            ' records, NumTSVar header records, NumStr*NumStrVar structure values, and NumTSVar
            ' values for the single time-series record read. For example, 10 structures, 3 string
            ' variables and 5 time-series variables give 3+5+30+5 = 43. Widening the last loop
            ' without changing this pushes Value past Maximum, and the progress bar then throws
            ' ArgumentOutOfRangeException.
            ReadDataFileHeaderRecordProgressBar.Maximum = NumStrVar + NumTSVar + NumStr * NumStrVar + NumTSVar
            ReadDataFileHeaderRecordProgressBar.Value = 0   'Added 7/9/02
            ReadDataFileHeaderRecordProgressBar.Visible = True 'Added 7/9/02
        End With
        ' Each string-variable header record is 1 type byte, a 4-byte length, 24 name bytes, a
        ' 4-byte report flag and a 60-byte report header, 93 bytes in all. These arrays are
        ' indexed 1 to NumStrVar without being resized here, so they must already hold that many
        ' elements.
        For iVar = 1 To NumStrVar
            'Update progress bar, added 7/9/02
            ''*** Change to local progress bar 12/6/2005
            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
            StrVarType(iVar) = ""
            For c = 1 To 1
                FileGet(iFile, byteValue)
                ' Chr maps bytes above 127 through the current ANSI code page, so such characters
                ' depend on system settings.
                StrVarType(iVar) = StrVarType(iVar) & Chr(byteValue)
            Next
            FileGet(iFile, StrVarLen(iVar))
            StrVarName(iVar) = ""
            For c = 1 To 24
                FileGet(iFile, byteValue)
                StrVarName(iVar) = StrVarName(iVar) & Chr(byteValue)
            Next
            FileGet(iFile, StrVarInReport(iVar))
            StrVarReportHeader(iVar) = ""
            For c = 1 To ciStrVarReportHeaderLength
                FileGet(iFile, byteValue)
                StrVarReportHeader(iVar) = StrVarReportHeader(iVar) & Chr(byteValue)
            Next
            ' Names are matched trimmed and lower-cased. These indexes are class fields that are
            ' not reset here, so a file lacking such a name keeps the value from an earlier read,
            ' or 0, for the structure list below.
            If LCase(Trim(StrVarName(iVar))) = "structure id" Then iStrIDField = iVar
            If LCase(Trim(StrVarName(iVar))) = "structure name" Then iStrNameField = iVar
        Next
        FieldListComboBox.Items.Clear()
        FieldListCount = 0
        ' Each time-series header record is 1 type byte, a 4-byte length, 24 name bytes, a 4-byte
        ' report flag and 10 unit bytes, 43 bytes in all. The TSVar and FieldList arrays must
        ' already be sized for NumTSVar entries.
        For iVar = 1 To NumTSVar 'read header info for each time series variable
            'Update progress bar, added 7/9/02
            ''*** Change to local progress bar 12/6/2005
            ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
            TSVarType(iVar) = ""
            For c = 1 To 1
                FileGet(iFile, byteValue)
                TSVarType(iVar) = TSVarType(iVar) & Chr(byteValue)
            Next
            FileGet(iFile, TSVarLen(iVar))
            TSVarName(iVar) = ""
            For c = 1 To 24
                FileGet(iFile, byteValue)
                TSVarName(iVar) = TSVarName(iVar) & Chr(byteValue)
            Next
            FileGet(iFile, TSVarInReport(iVar))
            TSVarUnits(iVar) = ""
            For c = 1 To 10
                FileGet(iFile, byteValue)
                TSVarUnits(iVar) = TSVarUnits(iVar) & Chr(byteValue)
            Next

            '---Populate the fieldlist combo box
            If OKToDisplay(TSVarName(iVar)) Then
                FieldListCount = FieldListCount + 1
                ' Variables rejected by OKToDisplay are skipped, so combo position k-1 maps to
                ' TSVar index FieldListTSVarIndex(k). For example, if variable 2 is rejected,
                ' combo item 1 maps to TSVar 3.
                FieldListTSVarIndex(FieldListCount) = iVar
                FieldListTSVarName(FieldListCount) = TSVarName(iVar)
                FieldListComboBox.Items.Add((FieldListTSVarName(FieldListCount)))
            End If
            '---Set pointer to the year data
            If LCase(Trim(TSVarName(iVar))) = "year" Then iYearField = iVar
        Next
        'Read the string variable data (module-level variables)
        ReDim varStructureData(NumStr, NumStrVar)
        StructureListComboBox.Items.Clear()
        ' "All Structures" sits at position 0, so structure s appears at combo position s.
        StructureListComboBox.Items.Add((strAllStructures))
        For s = 1 To NumStr
            For iVar = 1 To NumStrVar
                'Update progress bar, added 7/9/02
                ''*** Change to local progress bar 12/6/2005
                ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                ' Type codes: "I" is a 4-byte Integer, "R" a 4-byte Single, "C" StrVarLen bytes of
                ' text. Any other code stops the read at that point with an error box.
                Select Case StrVarType(iVar)
                    Case "I"
                        FileGet(iFile, l)
                        varStructureData(s, iVar) = l
                    Case "R"
                        FileGet(iFile, sValue)
                        varStructureData(s, iVar) = sValue
                    Case "C"
                        '---Following code provides a character string with trailing blanks
                        strValue = ""
                        For c = 1 To StrVarLen(iVar)
                            FileGet(iFile, byteValue)
                            strValue = strValue & Chr(byteValue)
                        Next
                        varStructureData(s, iVar) = strValue
                    Case Else
                        MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check Binary Data File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        FileClose(iFile)
                        ReadDataFileHeaderRecordProgressBar.Visible = False
                        Exit Sub
                End Select
            Next
            ' Character fields keep their trailing blanks in varStructureData and are trimmed only
            ' for display.
            StructureListComboBox.Items.Add((Trim(varStructureData(s, iStrIDField)) & " (" & Trim(varStructureData(s, iStrNameField)) & ")"))
        Next
        '---Time series variables
        ReDim varTSData(NumStr, NumTS, NumTSVar)
        ' Only the first structure's first time step is read, which is all the year setup below
        ' needs. The rest of varTSData stays empty.
        For s = 1 To 1 'was NumStr; changed 7/30/02
            For j = 1 To 1 'was NumTS; changed 7/30/02
                For iVar = 1 To NumTSVar
                    'Update progress bar, added 7/9/02
                    '*** Change to local progress bar 12/6/2005
                    ReadDataFileHeaderRecordProgressBar.Value = ReadDataFileHeaderRecordProgressBar.Value + 1
                    Select Case TSVarType(iVar)
                        Case "I"
                            FileGet(iFile, l)
                            varTSData(s, j, iVar) = l
                        Case "R"
                            FileGet(iFile, sValue)
                            varTSData(s, j, iVar) = sValue
                        Case "C"
                            '---Following code provides a character string with trailing blanks
                            strValue = ""
                            For c = 1 To TSVarLen(iVar)
                                FileGet(iFile, byteValue)
                                strValue = strValue & Chr(byteValue)
                            Next
                            varTSData(s, j, iVar) = strValue
                        Case Else
                            MyMsgBoxPrompt = "Error: Failed reading BD1 file.  Encountered an unsupported variable type in the file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check Binary Data File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            FileClose(iFile)
                            ReadDataFileHeaderRecordProgressBar.Visible = False
                            Exit Sub
                    End Select
                Next
            Next
        Next
        '---Set Begin and End Year combo boxes
        iBeginYear = CShort(varTSData(1, 1, iYearField))
        ' The span is whole years of NumTSA steps each. For example, NumTS = 480 and NumTSA = 12
        ' starting in 1950 give 40 years, 1950 to 1989. A NumTSA of zero makes the quotient
        ' non-finite and CShort then throws OverflowException.
        iEndYear = CShort(iBeginYear + Int(CDbl(NumTS) / NumTSA) - 1)
        If BeginYearList.Items.Count > 0 And EndYearList.Items.Count > 0 Then
            '---Check to see if we need to shrink the data period
            iBeginYearOld = Val(Compatibility.VB6.GetItemString(BeginYearList, 0)) 'the lower value in the list box
            ' Both lists hold the same years, so the last item of BeginYearList is the current
            ' upper bound.
            iEndYearOld = Val(Compatibility.VB6.GetItemString(BeginYearList, BeginYearList.Items.Count - 1)) 'the upper value in the list box
            '---Compare with the just read in values; if wider on a side, then shrink
            bShrinkYearList = False
            ' When year lists from an earlier file exist, the range becomes the overlap of old and
            ' new. For example, old 1950-1989 and new 1960-2000 give 1960-1989. If the new range
            ' is as wide or wider on both ends, the lists are left alone, but iBeginYear and
            ' iEndYear still hold the new file's years.
            If iBeginYear > iBeginYearOld Then
                If iEndYear < iEndYearOld Then
                    bShrinkYearList = True
                Else
                    bShrinkYearList = True
                    iEndYear = iEndYearOld
                End If
            Else
                If iEndYear < iEndYearOld Then
                    bShrinkYearList = True
                    iBeginYear = iBeginYearOld
                End If
            End If
            If bShrinkYearList Then
                '---Clear the lists
                BeginYearList.Items.Clear()
                EndYearList.Items.Clear()
                '---Reload the lists
                For c = iBeginYear To iEndYear
                    BeginYearList.Items.Add((VB6.Format(c, "")))
                    EndYearList.Items.Add((VB6.Format(c, "")))
                Next
                '---Set the list item in each box to 0
                BeginYearList.SelectedIndex = 0
                ' The end box starts on its last item so the full range is selected; for 1960-1989
                ' that is index 29.
                EndYearList.SelectedIndex = CShort(iEndYear - iBeginYear)
            End If
        Else
            '---Initialize the begin and end list boxes
            BeginYearList.Enabled = True
            EndYearList.Enabled = True
            BeginYearList.Items.Clear()
            EndYearList.Items.Clear()
            For c = iBeginYear To iEndYear
                BeginYearList.Items.Add((VB6.Format(c, "")))
                EndYearList.Items.Add((VB6.Format(c, "")))
            Next
            '---Set the list item in each box to 0
            BeginYearList.SelectedIndex = 0
            EndYearList.SelectedIndex = CShort(iEndYear - iBeginYear)
        End If
        '---Close the file
        FileClose(iFile)
        '---Reset the progress bar
        ''*** Change to local progress bar 12/6/2005
        ReadDataFileHeaderRecordProgressBar.Visible = False
        ReadDataFileHeaderRecordProgressBar.Value = 0
    End Sub
    Private Sub CloseWindow_Click()
        '---Ask if the user really wants to close the window if the DirtyFlag is set
        If DirtyFlag Then
            MyMsgBoxPrompt = "Warning: You will lose any unsaved edits to the created records.  Are you sure you want to exit?"
            MyMsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            If MyMsgBoxResponse = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        '---Close the window
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns the window to its start state: an empty 8-column grid, hidden pickers, cleared and
    ''' disabled year lists, and DirtyFlag False. Because the year lists are emptied, the next file
    ''' read takes its full year range rather than an overlap.
    ''' </summary>
    Public Sub ResetDataViewOptions()
        '---Initialize DataView Grid
        DataViewOptionsFlexGrid.Clear()
        NumDataViewRecords = 0
        With DataViewOptionsFlexGrid
            .Enabled = False
            ' With no records the grid keeps one blank data row; AddRecordRoutine sets Rows to
            ' records + 1, so the first record lands in row 1.
            .Rows = 2
            .FixedRows = 1
            .Cols = 8
            .FixedCols = 1
            .set_ColWidth(0, 1, 400)
            .set_ColAlignment(0, 4)
            '---
            .Row = 0
            .Col = 1
            .CellFontBold = True
            .set_TextMatrix(0, 1, "STATION TYPE")
            .set_ColWidth(1, 1500)
            .set_ColAlignment(1, 9)
            '---
            .Row = 0
            .Col = 2
            .CellFontBold = True
            .set_TextMatrix(0, 2, "ID (NAME)")
            .set_ColWidth(2, 2800)
            .set_ColAlignment(2, 1)
            '---
            .Row = 0
            .Col = 3
            .CellFontBold = True
            .set_TextMatrix(0, 3, "INTERVAL")
            .set_ColWidth(3, MaxNumStrSTMReport)
            .set_ColAlignment(3, 9)
            '---
            .Row = 0
            .Col = 4
            .CellFontBold = True
            .set_TextMatrix(0, 4, "DATA TYPE")
            .set_ColWidth(4, 2000)
            .set_ColAlignment(4, 9)
            '---
            .Row = 0
            .Col = 5
            .CellFontBold = True
            .set_TextMatrix(0, 5, "UNITS")
            .set_ColWidth(5, 800)
            .set_ColAlignment(5, 9)
            '---
            .Row = 0
            .Col = 6
            .CellFontBold = True
            .set_TextMatrix(0, 6, "I/O TYPE")
            .set_ColWidth(6, 1500)
            .set_ColAlignment(6, 9)
            '---
            .Row = 0
            .Col = 7
            .CellFontBold = True
            .set_TextMatrix(0, 7, "SOURCE FILE NAME")
            .set_ColWidth(7, 3000)
            .set_ColAlignment(7, 7)
        End With
        With StructureListComboBox
            .Items.Clear()
            .Visible = False
        End With
        With FieldListComboBox
            .Items.Clear()
            .Visible = False
        End With
        With ReadDataFileHeaderRecordProgressBar
            .Minimum = 0
            .Maximum = 100
            .Value = 0
            .Enabled = False
            .Visible = False
        End With
        With BeginYearList
            .Items.Clear()
            .Enabled = False
        End With
        With EndYearList
            .Items.Clear()
            .Enabled = False
        End With
        With RecordNumberBox
            .Text = ""
            .Refresh()
            .Enabled = False
            .Visible = False
        End With
        '---Set up filename to read
        Dim DataSourceFileName As String
        If scenfull = "" Then
        Else
            ' Swaps the last four characters of scenfull for ".bd1"; for example, run1.ccu becomes
            ' run1.bd1. A scenfull shorter than four characters makes Left throw
            ' ArgumentException.
            DataSourceFileName = VB.Left(scenfull, Len(scenfull) - 4) & ".bd1"
            If My.Computer.FileSystem.FileExists(DataSourceFileName) Then
                Text1.Text = DataSourceFileName
            End If
        End If
        With StatusBarLabel
            .Text = "To Start: Select a Binary Data File and then Add Records; or Open a Previously Saved Record Set from the File Menu."
        End With
        '---Reset the dirty flag
        DirtyFlag = False
    End Sub

    Private Sub BrowseCommandButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BrowseCommandButton.Click
        Dim ans As System.Windows.Forms.DialogResult

        CommonDialog1Open.CheckFileExists = True
        CommonDialog1Open.CheckPathExists = True
        CommonDialog1Open.Filter = "All Files (*.*)|*.*|StateCU Binary Time Series Data Files (*.bd1)|*.bd1"
        CommonDialog1Open.FilterIndex = 2
        ans = CommonDialog1Open.ShowDialog
        If ans = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        Text1.Text = CommonDialog1Open.FileName
        With Text1
            ' A start beyond the text length is placed at the end, so the end of a long path stays
            ' in view.
            .SelectionStart = 500
        End With
    End Sub

    Private Sub CloseFormButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CloseFormButton.Click
        Me.Close()
    End Sub

    Private Sub DeleteAllRecordsCommandButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteAllRecordsCommandButton.Click
        MyMsgBoxPrompt = "Warning: You will lose any unsaved edits to the created records.  Are you sure you want to delete all the records?"
        MyMsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
        MyMsgBoxTitle = "StateCU Time Series Data Tool"
        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        If MyMsgBoxResponse = MsgBoxResult.Yes Then
            Call ResetDataViewOptions()
        End If
    End Sub
    Private Sub DeleteRecordCommandButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DeleteRecordCommandButton.Click
        '---Delete the selected record
        '---Check that there is at least one data record
        If NumDataViewRecords < 2 Then
            '---Should only be header record active
            Call ResetDataViewOptions()
        Else
            '---Delete the selected row and re-number
            NumDataViewRecords = NumDataViewRecords - 1
            '---Delete the selected row
            With DataViewOptionsFlexGrid
                ' RemoveItem deletes the grid's current row. This branch runs only with two or
                ' more records; with one or none the whole view is reset instead, which also
                ' clears the lists and DirtyFlag.
                .RemoveItem((DataViewOptionsFlexGrid.Row))
                '---Re-number the rows
                Dim r As Short
                ' Renumbering keeps column 0 equal to the row index after the rows below shift up.
                For r = 1 To NumDataViewRecords
                    .set_TextMatrix(r, 0, r)
                Next
            End With
            '---Set the dirty flag
            DirtyFlag = True
        End If
    End Sub
    Public Sub Exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Exit_Renamed.Click
        Me.Close()
    End Sub
    Private Sub FieldListComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FieldListComboBox.SelectedIndexChanged
        If UserSelected = True Then
            DataViewOptionsFlexGrid.set_TextMatrix(CInt(LastRow), CInt(LastCol), FieldListComboBox.Text)
            ' SelectedIndex is 0-based while FieldListTSVarIndex starts at 1, hence the +1. The
            ' units go into the column right after the chosen cell.
            DataViewOptionsFlexGrid.set_TextMatrix(LastRow, LastCol + 1, TSVarUnits(FieldListTSVarIndex(FieldListComboBox.SelectedIndex + 1)))
            FieldListComboBox.Visible = False
            DirtyFlag = True
        End If
    End Sub

    Public Sub menuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menuInputFileInfo.Click
        InpFile1 = Text1.Text 'Added 1/31/02
        frmInputFileInfo.Show()
    End Sub

    Private Sub frmWBSum_New_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel starts from the incoming value, so when nothing is dirty the close goes ahead
        ' unchanged; answering No keeps the window open.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If DirtyFlag Then
            If UnloadMode > 0 Then
                MyMsgBoxPrompt = "Warning: You will lose any unsaved changes to the created records.  Are you sure you want to close this window?"
            Else
                MyMsgBoxPrompt = "Warning: You will lose any unsaved changes to the created records.  Are you sure you want to close this window?"
            End If
            MyMsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
            'Added 3/5/06
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            If MyMsgBoxResponse = MsgBoxResult.No Then
                Cancel = True
            Else
                Cancel = False
            End If
        End If
        eventArgs.Cancel = Cancel
    End Sub
End Class
