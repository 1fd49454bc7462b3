Option Strict Off
Option Explicit On

Imports MSFlexGridLib
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the template in the exact order Open_Click reads it: the row count, one line of seven
    ''' cells per row, the begin-year count and selected index followed by its items, the same for
    ''' the end years, then NumTSA. Changing the order or the number of cells on one side only
    ''' breaks reading files written by the other.
    ''' </summary>
    Sub Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Save.Click
        'Writes current dataview options to *.dv1
        'At this time code caters only for the [STH] Variables Flexgrid

        Dim FileNo As Short
        Dim CurrRow As Short
        Dim CurrCol As Short
        Dim Resp As System.Windows.Forms.DialogResult
        Dim DataViewOptions As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
        Dim BeginYear As System.Windows.Forms.ComboBox
        Dim EndYear As System.Windows.Forms.ComboBox
        Dim CurrYear As Short

        ' A template with no rows would give Open_Click a grid with only the header row, so saving
        ' is refused.
        If NumDataViewRecords = 0 Then
            MyMsgBoxPrompt = "Error: The Data View options form is empty. You must have at least one data row before saving."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End If

        CommonDialog2Save.OverwritePrompt = True
        CommonDialog2Save.Filter = "All Files (*.*)|*.*|StateCU Time Series Data View Template Files (*.dv1)|*.dv1"
        ' FilterIndex is 1-based, so 2 picks the *.dv1 filter.
        CommonDialog2Save.FilterIndex = 2
        CommonDialog2Save.Title = "Create StateCU Time Series Data View Template File"
        'Display the Save dialog box
        Resp = CommonDialog2Save.ShowDialog
        If Resp = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        FileNo = FreeFile()
        FileOpen(FileNo, CommonDialog2Save.FileName, OpenMode.Output)

        'Get the current grids, actual lists, and date ranges
        DataViewOptions = DataViewOptionsFlexGrid
        BeginYear = BeginYearList
        EndYear = EndYearList

        'Write the DataView mshFlexGrid first
        WriteLine(FileNo, NumDataViewRecords)
        ' Row 0 is the header row, so data rows run 1 to NumDataViewRecords. Column 0 holds only
        ' the record number and is rebuilt on open, so it is not written.
        For CurrRow = 1 To NumDataViewRecords
            WriteLine(FileNo, DataViewOptions.get_TextMatrix(CurrRow, 1), DataViewOptions.get_TextMatrix(CurrRow, 2), DataViewOptions.get_TextMatrix(CurrRow, 3), DataViewOptions.get_TextMatrix(CurrRow, 4), DataViewOptions.get_TextMatrix(CurrRow, 5), DataViewOptions.get_TextMatrix(CurrRow, 6), DataViewOptions.get_TextMatrix(CurrRow, 7))
        Next CurrRow

        'Then the all the Begin date list and all the End date list
        WriteLine(FileNo, BeginYear.Items.Count, BeginYear.SelectedIndex)
        For CurrYear = 1 To BeginYear.Items.Count
            WriteLine(FileNo, VB6.GetItemString(BeginYearList, CurrYear - 1))
        Next CurrYear

        WriteLine(FileNo, EndYear.Items.Count, EndYear.SelectedIndex)
        For CurrYear = 1 To EndYear.Items.Count
            WriteLine(FileNo, VB6.GetItemString(EndYearList, CurrYear - 1))
        Next CurrYear

        WriteLine(FileNo, NumTSA)

        FileClose(FileNo)

        ' Only a completed write clears the flag; a cancelled dialog leaves it set.
        DirtyFlag = False

    End Sub

    Sub Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Open.Click

        'Prompts user for a file name (*.dv1) and opens file then sets values for all grid controls
        'located on this form
        'At this time code caters only for the [STH] Variables Flexgrid

        Dim EndYearSelected As Short ' Index of the selected item in the EndYearList
        Dim BeginYearSelected As Short
        Dim FileNo As Short
        Dim CurrRow As Short
        Dim CurrCol As Short
        Dim Resp As System.Windows.Forms.DialogResult
        Dim DataItem As String
        Dim NumEndYearItems As Short
        Dim NumBeginYearItems As Short
        Dim CurrYear As Short

        Dim IdEnt1 As String
        Dim IdEnt2 As String
        Dim [Structure] As String
        Dim Method As String
        Dim FieldName As String
        Dim Tsutout As String
        Dim FileName As String

        IdEnt1 = ""
        IdEnt2 = ""
        [Structure] = ""
        Method = ""
        FieldName = ""
        Tsutout = ""
        FileName = ""
        DataItem = ""

        'Warn user that current dataviewoptions and all the corresponding lists will be lost
        'if the user selects to load a dataview template.
        If NumDataViewRecords > 0 Then
            MyMsgBoxPrompt = "Warning: Opening a new data view template file will clear the existing data view options.  Are you sure you want to open a new data view template file?"
            MyMsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
            MyMsgBoxTitle = "StateCU Time Series Data Tool"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            If MyMsgBoxResponse = MsgBoxResult.No Then
                Exit Sub 'User chose No; so do nothing and return to calling form
            End If
        End If

        CommonDialog2Open.CheckFileExists = True
        CommonDialog2Open.CheckPathExists = True
        CommonDialog2Open.Filter = "All Files (*.*)|*.*|StateCU Time Series Data View Template Files (*.dv1)|*.dv1"
        CommonDialog2Open.FilterIndex = 2
        CommonDialog2Open.Title = "Open StateCU Time Series Data View Template File"
        'Display the Open dialog box
        Resp = CommonDialog2Open.ShowDialog
        If Resp = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        'Refresh the Grid menu to remove EndYearList and BeginYearList column and contents from the DataViewOptions grid
        ResetDataViewOptions()

        FileNo = FreeFile()

        'Load the DataViewoptions, BeginYear, and EndYear values from the file
        FileOpen(FileNo, CommonDialog2Open.FileName, OpenMode.Input)

        ' Each pass reads one whole block in Save_Click's order; a file written by Save_Click
        ' holds one block, so the loop runs once.
        Try
        Do Until EOF(FileNo)

            'Add the DataView mshFlexGrid entries first
            Input(FileNo, NumDataViewRecords)
            ' One extra row for header row 0.
            DataViewOptionsFlexGrid.Rows = NumDataViewRecords + 1
            For CurrRow = 1 To NumDataViewRecords
                Input(FileNo, IdEnt1)
                Input(FileNo, IdEnt2)
                Input(FileNo, [Structure])
                Input(FileNo, Method)
                Input(FileNo, FieldName)
                Input(FileNo, Tsutout)
                Input(FileNo, FileName)
                With DataViewOptionsFlexGrid
                    ' -- The first column of the DataViewOptions grid holds the record number.
                    .set_TextMatrix(CurrRow, 0, CStr(CurrRow))
                    ' CellAlignment and CellFontBold act on the current cell, so Row and Col must
                    ' be set first.
                    .Row = CurrRow
                    .Col = 0
                    .CellAlignment = 4 '-- align center
                    .CellFontBold = True 'change the cell font to bold
                    .set_TextMatrix(CurrRow, 1, IdEnt1)
                    .set_TextMatrix(CurrRow, 2, IdEnt2)
                    .set_TextMatrix(CurrRow, 3, [Structure])
                    .set_TextMatrix(CurrRow, 4, Method)
                    .set_TextMatrix(CurrRow, 5, FieldName)
                    .set_TextMatrix(CurrRow, 6, Tsutout)
                    .set_TextMatrix(CurrRow, 7, FileName)
                End With 'DataViewOptionsFlexGrid
            Next CurrRow

            'Add all the Begin date list and all the End date list
            'Add BeginYearList entries
            Input(FileNo, NumBeginYearItems)
            Input(FileNo, BeginYearSelected)
            For CurrYear = 1 To NumBeginYearItems
                Input(FileNo, DataItem)
                BeginYearList.Items.Add(DataItem)
            Next CurrYear
            'Point to the CurrYearSelected
            BeginYearList.SelectedIndex = BeginYearSelected
            BeginYearList.Enabled = True

            'Add EndYearList entries
            Input(FileNo, NumEndYearItems)
            Input(FileNo, EndYearSelected)
            For CurrYear = 1 To NumEndYearItems
                Input(FileNo, DataItem)
                EndYearList.Items.Add(DataItem)
            Next CurrYear
            'Point to the CurrYearSelected
            EndYearList.SelectedIndex = EndYearSelected
            EndYearList.Enabled = True

            Input(FileNo, NumTSA)

        Loop
        Catch ex As Exception
            FileClose(FileNo)
            ResetDataViewOptions()
            MyMsgBoxPrompt = "Error: The selected file could not be read as a data view template file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "StateCU Time Series Data Tool"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            Exit Sub
        End Try

        ' With zero records the grid is left as the reset made it.
        If NumDataViewRecords > 0 Then
            DataViewOptionsFlexGrid.Enabled = True
            DataViewOptionsFlexGrid.ColSel = 0
            DataViewOptionsFlexGrid.RowSel = 0
        End If

        FileClose(FileNo)

    End Sub

    Private Sub StructureListComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StructureListComboBox.SelectedIndexChanged
        'Populate the DataViewOptionsFlexGrid with the StructureListComboBox
        If UserSelected = True Then
            ' LastRow and LastCol are the cell the box was opened over, so the choice lands in
            ' that cell.
            DataViewOptionsFlexGrid.set_TextMatrix(LastRow, LastCol, StructureListComboBox.Text)
            StructureListComboBox.Visible = False
            DirtyFlag = True
        End If
    End Sub

    Private Sub frmWBSum_New_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        'Clear the contents of all the controls
        ResetDataViewOptions()
    End Sub

    Private Sub DataViewOptionsFlexGrid_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DataViewOptionsFlexGrid.ClickEvent
        Dim i As Integer
        Dim Resp As Short
        Dim strHold As String
        With DataViewOptionsFlexGrid

            StructureListComboBox.Visible = False
            FieldListComboBox.Visible = False

            ' Cleared so that setting SelectedIndex below does not make the SelectedIndexChanged
            ' handler write into the grid. It is set back to True at the end, once LastRow and
            ' LastCol point at this cell.
            UserSelected = False

            'Set the location and size of the flexgrid cell that was clicked on and then
            'populate the combobox with that row's existing value.  This populates the combobox only and does
            'not populate the underlying grid
            Select Case .Col
                'Structure column
                Case 2
                    If .Row > 0 Then

                        'Read the file header to populate the StructureListComboBox
                        ReadFileHeaderIntoControlLists((.get_TextMatrix(.Row, 7)))

                        'Set the location and size of the combo box to align it in the cell clicked
                        'Place the combobox within the Structure Column cell clicked on
                        '==Structure==
                        StructureListComboBox.Width = VB6.TwipsToPixelsX(.CellWidth)
                        ' CellTop and CellLeft are in twips relative to the grid, while the grid's
                        ' Top and Left are in pixels. The grid offset is converted to twips,
                        ' added, and the sum converted back to pixels to place the box over the
                        ' cell on the form.
                        StructureListComboBox.Top = VB6.TwipsToPixelsY(.CellTop + VB6.PixelsToTwipsY(.Top))
                        StructureListComboBox.Left = VB6.TwipsToPixelsX(.CellLeft + VB6.PixelsToTwipsX(.Left))
                        'Check for the default cell contents and find out which method is selected
                        '(stored as text in grid), then go to the corresponding item in the combo
                        'box, and set as the default index
                        If .get_TextMatrix(.Row, .Col) = strDefault Then
                            StructureListComboBox.SelectedIndex = 0
                        Else
                            ' The loop does not stop at a match, so with duplicate names the last
                            ' one wins; with no match the previous selection stays.
                            For i = 0 To StructureListComboBox.Items.Count - 1
                                If .get_TextMatrix(.Row, .Col) = VB6.GetItemString(StructureListComboBox, i) Then
                                    StructureListComboBox.SelectedIndex = i
                                End If
                            Next
                        End If
                        StructureListComboBox.Visible = True 'Keep comboboxes invisible until needed
                    End If
                    'Field Name column
                Case 4
                    If .Row > 0 Then

                        'Read the file header to populate the FieldListComboBox
                        ReadFileHeaderIntoControlLists((.get_TextMatrix(.Row, 7)))

                        'Set the location and size of the combo box to align it in the cell clicked
                        'Place the combobox within the Field Name (Method) Column cell clicked on
                        '==FieldName==
                        FieldListComboBox.Width = VB6.TwipsToPixelsX(.CellWidth)
                        FieldListComboBox.Top = VB6.TwipsToPixelsY(.CellTop + VB6.PixelsToTwipsY(.Top))
                        FieldListComboBox.Left = VB6.TwipsToPixelsX(.CellLeft + VB6.PixelsToTwipsX(.Left))
                        'Check for the default cell contents and find out which method is selected
                        '(stored as text in grid), then go to the corresponding item in the combo
                        'box, and set as the default index
                        If .get_TextMatrix(.Row, .Col) = strDefault Then
                            FieldListComboBox.SelectedIndex = 0
                        Else
                            For i = 0 To FieldListComboBox.Items.Count - 1
                                If .get_TextMatrix(.Row, .Col) = VB6.GetItemString(FieldListComboBox, i) Then
                                    FieldListComboBox.SelectedIndex = i
                                End If
                            Next
                        End If
                        FieldListComboBox.Visible = True 'Keep comboboxes invisible until needed
                    End If
            End Select
            'Remember the last col and row selected
            LastRow = .Row
            LastCol = .Col
        End With
        'Allow the combo boxes to write to the DataViewOptionsFlexGrid
        UserSelected = True
    End Sub


    ''' <summary>
    ''' Sets NoData to True on each failed check and never to False. On success it fills the three
    ''' display totals, the two name lists and bNonNumericField.
    ''' </summary>
    Public Sub CheckDataViewGrid()
        '/ This subroutine is used to error check the data view options grid.
        '/ Linkage is to the calling form.

        Dim CurrHFGRow As Short
        Dim BinFileNo As Short
        Dim CurrColListItem As Short
        Dim ExcludedColField As Boolean
        Dim CurrFileName As String
        Dim TempNumStruc As Integer
        Dim CurrNumStruc As Short
        Dim TempNumFld As Integer
        Dim CurrNumFld As Short
        Dim CurrHFGColValueText As String

        If NumDataViewRecords < 1 Then
            'This is an empty DataView grid so warn user and exit immediately.
            MyMsgBoxPrompt = "Error: The data view options grid is empty.  You must add data rows from the binary file before creating a report."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            NoData = True
            Exit Sub
        End If

        'Initialize counters and file name string
        CurrFileName = ""
        NumStrFldFileTuplesToDisplayTotal = 0
        NumFieldsToDisplayTotal = 0
        NumStructuresToDisplayTotal = 0

        'Initialize flags
        Dim CurrStrInStruArray As Short
        Dim IsBinFFieldUniq As Boolean
        Dim IsCurrStrUniq As Boolean
        Dim CurrBinFSelFieldListIndex As Short 'Holds the current index value
        'of the BinFSelFieldList that has the selected file's field name (in binary
        'file) that maps to the selected datasetparameter combo box item.

        CurrStrInStruArray = 0
        bNonNumericField = False 'default

        For CurrHFGRow = 1 To NumDataViewRecords
            With DataViewOptionsFlexGrid
                ' Columns 2 and 4 still holding the placeholder mean the row was never completed.
                If (.get_TextMatrix(CurrHFGRow, 2) = strDefault) Or (.get_TextMatrix(CurrHFGRow, 4) = strDefault) Then
                    MyMsgBoxPrompt = "Error: Record " & CStr(CurrHFGRow) & " has an empty field. You must complete the data view record before creating a report. (Be sure to select an item from the dropdown list BEFORE leaving the cell.)"
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check Data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    NoData = True
                    Exit Sub
                Else

                    'If All Structures is selected then open correct binary file and get it's NumStr and do NumStrNameUniqTuple
                    'computations.  If not then just add 1 to NumStrNameUniqTuple

                    If .get_TextMatrix(CurrHFGRow, 2) = strAllStructures Then 'All structures selected
                        CurrFileName = .get_TextMatrix(CurrHFGRow, 7)
                        BinFileNo = FreeFile()
                        ' FileGet with no record number reads at the current position, which is
                        ' the start of a freshly opened file, so NumStr is the file's first four
                        ' bytes read as an Integer.
                        FileOpen(BinFileNo, CurrFileName, OpenMode.Binary, OpenAccess.Read, OpenShare.[Default])

                        'NumStr = binary file's number of structures
                        FileGet(BinFileNo, NumStr)
                        FileClose(BinFileNo)
                    Else 'Not all structures selected
                        'A single structure is selected
                        NumStr = 1
                    End If 'All structures selected

                    ' Every row adds its structure count, even when a structure repeats. Example:
                    ' rows (A, f1), (A, f2) and (All Structures, f1) from a file holding 10
                    ' structures give 12 tuples, 11 structures and 2 fields. The total is a Short,
                    ' so a sum above 32767 throws an overflow.
                    NumStrFldFileTuplesToDisplayTotal = NumStrFldFileTuplesToDisplayTotal + NumStr

                    'DataView list by fields computations
                    IsBinFFieldUniq = True 'reset "found per binary file's field" flag
                    ' cFldNameList and cStrNameList are used from index 1, so they must be sized
                    ' to hold at least NumDataViewRecords entries above index 0 before this runs.
                    For CurrColListItem = 1 To NumFieldsToDisplayTotal
                        'Check the filled fields for every entry except the current one.
                        If cFldNameList(CurrColListItem) = .get_TextMatrix(CurrHFGRow, 4) Then
                            IsBinFFieldUniq = False 'found a match so set "found" flag to false
                        End If
                    Next
                    If IsBinFFieldUniq Then 'add the new record to the VarList and increment the count
                        NumFieldsToDisplayTotal = NumFieldsToDisplayTotal + 1
                        cFldNameList(NumFieldsToDisplayTotal) = .get_TextMatrix(CurrHFGRow, 4)
                    End If

                    'Structure list by fields computations
                    'Check structure name tied to Fld name for uniqueness here
                    IsCurrStrUniq = True 'reset "found structure in the binary file" flag
                    ' Structures are matched on the column 2 text only, so several All Structures
                    ' rows count once even when they name different files.
                    For CurrColListItem = 1 To CurrStrInStruArray
                        'Check the filled fields for every entry except the current one.
                        If cStrNameList(CurrColListItem) = .get_TextMatrix(CurrHFGRow, 2) Then
                            IsCurrStrUniq = False 'found a match so set "found" flag to false
                        End If
                    Next
                    If IsCurrStrUniq Then 'add the new record to the VarList and increment the count
                        NumStructuresToDisplayTotal = NumStructuresToDisplayTotal + NumStr
                        CurrStrInStruArray = CurrStrInStruArray + 1
                        cStrNameList(CurrStrInStruArray) = .get_TextMatrix(CurrHFGRow, 2)
                    End If


                    ' The match ignores case and outer spaces; any one such row sets the flag for
                    ' the whole view.
                    CurrHFGColValueText = LCase(Trim(DataViewOptionsFlexGrid.get_TextMatrix(CurrHFGRow, 4)))
                    If CurrHFGColValueText = "analysis method" Then
                        bNonNumericField = True
                    End If

                End If
            End With 'DataViewOptionsFlexGrid
        Next CurrHFGRow

        'Check to make sure that the beginyear and endyear are set properly = beginyear <= endyear
        If BeginYearList.SelectedIndex > EndYearList.SelectedIndex Then
            MyMsgBoxPrompt = "Error: The selected begin year must lower than the selected end year.  Adjust the selected years."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            NoData = True
            Exit Sub
        End If

    End Sub

End Class
