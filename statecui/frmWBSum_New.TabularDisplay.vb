Option Strict Off
Option Explicit On
Imports System
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Interop

Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This fills the tabular grid with four header rows and one row per month. It does nothing
    ''' when there are no columns or more than MaxNumStrSTMReport columns, and it shows no message
    ''' in either case.
    ''' </summary>
    Sub DisplayOutputArrayInTabularForm()

        'Displays output array data in spreadsheet view

        Dim TSAIndex As Integer
        Dim CurrentYearInt As Short
        Dim CurrentMonthInt As Short
        Dim Col As Integer
        Dim Row As Integer
        Dim RecordIndex As Integer
        Dim FieldRecordIndex As Integer

        'Wrap in "with" to create local flexgrid object variable
        With TabularReportForm.TabularReportGrid

            'Check for no data to display
            If NumStrFldFileTuplesToDisplayTotal = 0 Then Exit Sub

            'See if too many structures or fields to display
            If NumStrFldFileTuplesToDisplayTotal > MaxNumStrSTMReport Then Exit Sub

            'Clear flexgrid
            .Clear()

            'Set number of columns
            .Cols = NumStrFldFileTuplesToDisplayTotal + 1

            'Set number of rows
            .Rows = (Val(VB6.GetItemString(EndYearList, EndYearList.SelectedIndex)) - Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex)) + 1) * NumTSA + 4

            'Set Number of fixed columns and rows
            .FixedCols = 1
            .FixedRows = 4

            'Set fixed column width
            .set_ColWidth(0, 900)
            .set_ColAlignment(0, 1)

            'Add structure ID, structure name, and input field name to the top of the output variable columnar list
            .Col = 0
            ' CellAlignment and CellFontBold act on the current cell, so .Row and .Col are set
            ' first. set_TextMatrix writes by index and does not move the current cell.
            .Row = 0
            .CellAlignment = 7
            .CellFontBold = True
            .set_TextMatrix(0, 0, "")

            .Row = 1
            .CellAlignment = 7
            .CellFontBold = True
            .set_TextMatrix(1, 0, "")

            .Row = 2
            .CellAlignment = 7
            .CellFontBold = True
            .set_TextMatrix(2, 0, "")

            .Row = 3
            .CellAlignment = 1 'Set alignment to left
            .CellFontBold = True
            .set_TextMatrix(3, 0, "DATE")

            ' Columns are numbered in record order, then field-file order. The data loop below
            ' must walk the same order, or the headers and values will not line up.
            Col = 0
            For RecordIndex = 1 To Dimensions.NumDataViewRecords
                ' A record whose NumStrToDisplay is zero adds no column. The total of these counts
                ' must equal NumStrFldFileTuplesToDisplayTotal, because that total set .Cols.
                For FieldRecordIndex = 1 To NumStrToDisplay(RecordIndex)
                    Col = Col + 1

                    'Set column width and alignment for current column
                    .set_ColWidth(Col, 2000)
                    ' The data columns get the general alignment. The header cells below override
                    ' it cell by cell.
                    .set_ColAlignment(Col, 9)

                    'Write header information for new column
                    .Col = Col
                    .Row = 0
                    .CellAlignment = 1
                    .CellFontBold = True
                    .set_TextMatrix(0, Col, Trim(cStrIDToDisplay(RecordIndex, FieldRecordIndex)) & " (" & Trim(cStrNameToDisplay(RecordIndex, FieldRecordIndex)) & ")")

                    'Write Custom Field Name, convert file name, and time step for new column
                    .Row = 1
                    .CellAlignment = 1
                    .CellFontBold = True
                    .set_TextMatrix(1, Col, Trim(cFieldNameToDisplay(RecordIndex, FieldRecordIndex)))

                    .Row = 2
                    .CellAlignment = 1
                    .CellFontBold = True
                    ' Header rows 2 and 3 copy columns 5 and 7 of the data view grid row for this
                    ' record. Every field-file column of one record shows the same values.
                    .set_TextMatrix(2, Col, DataViewOptionsFlexGrid.get_TextMatrix(RecordIndex, 5))

                    .Row = 3
                    .CellAlignment = 7
                    .CellFontBold = True
                    .set_TextMatrix(3, Col, DataViewOptionsFlexGrid.get_TextMatrix(RecordIndex, 7))

                Next FieldRecordIndex
            Next RecordIndex

            'Add data below the column headers
            Row = 0
            ' The month starts at 0 and is incremented before use, so the first data row is
            ' January of the begin year. It rolls over at 13, which assumes one row per month.
            CurrentMonthInt = 0
            CurrentYearInt = Val(VB6.GetItemString(BeginYearList, BeginYearList.SelectedIndex))

            For TSAIndex = iBeginTSIndex To iEndTSIndex

                Row = Row + 1
                CurrentMonthInt = CurrentMonthInt + 1
                If CurrentMonthInt = 13 Then
                    CurrentYearInt = CurrentYearInt + 1
                    CurrentMonthInt = 1
                End If

                'Write date to output array
                .set_TextMatrix(Row + 3, 0, VB6.Format(DateSerial(CurrentYearInt, CurrentMonthInt, 1), "YYYY-MM"))

                'Reset data record index
                Col = 0

                'Loop through data view records
                For RecordIndex = 1 To Dimensions.NumDataViewRecords

                    'Loop through field records (each data record can have more than one matching field file)
                    For FieldRecordIndex = 1 To NumStrToDisplay(RecordIndex)

                        Col = Col + 1

                        'Write data values for current month to current row
                        .set_TextMatrix(Row + 3, Col, varTSDataToDisplay(RecordIndex, Row, FieldRecordIndex))

                    Next FieldRecordIndex

                Next RecordIndex

            Next TSAIndex

        End With

    End Sub

    Sub Summary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Summary.Click

        'Menu item to process data view information and display summary view

        'Create output file array from data view
        DataSummary()

    End Sub

    Private Sub SummaryButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SummaryButton.Click

        'Toolbar button to process data view information and display summary view

        'Create output file array from data view
        DataSummary()

    End Sub

    Private Sub STMReport_Click()

        'Menu item to create STM report

        STMReport()

    End Sub

    Private Sub STMReportButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles STMReportButton.Click

        'Toolbar button to create STM report

        STMReport()

    End Sub

    Private Sub CCRReport_Click()

        'Menu item to create custom columnar report

        CCRReport()

    End Sub

    Private Sub CCRReportButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CCRReportButton.Click

        'Toolbar button to create custom columnar report

        CCRReport()

    End Sub

    Sub Tabular_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tabular.Click

        'Menu item to display tabular data

        TabularData()

    End Sub

    Private Sub TabularDataButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabularDataButton.Click

        'Toolbar button to display tabular data

        TabularData()

    End Sub

    Sub AWASImport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AWASImport.Click

        'Menu item to create AWAS import file

        AWASImportFile()

    End Sub

    Private Sub AWASButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AWASButton.Click

        'Toolbar button to create AWAS import file

        AWASImportFile()

    End Sub

    Sub Graph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Graph.Click

        'Menu item to graph selected data

        GraphSelectedData()

    End Sub

    Private Sub GraphButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GraphButton.Click

        'Toolbar button to graph selected data

        GraphSelectedData()

    End Sub

    Sub DataSummary()

        '=============================================================
        'frmWBSum_DataSummary
        'Creates a data summary Report and displays it to the screen.
        'This sub is called from the ProcessDataView() sub.

        'Disable dataview flexgrid while calculations proceed
        DataViewOptionsFlexGrid.Enabled = False

        ' NoData is a form-level flag. It is cleared here so that only this run's check decides
        ' whether to stop.
        NoData = False

        'Check data for common errors
        CheckDataViewGrid()

        'Enable dataview grid and exit if errors
        If NoData = True Then
            ' The grid was disabled on entry, so every exit path has to enable it again.
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for too many structures
        If NumStrFldFileTuplesToDisplayTotal > 100 Then
            Dimensions.MyMsgBoxPrompt = "Error: Too many structures are selected (" & NumStrFldFileTuplesToDisplayTotal & ") for a Summary Report (max=" & 100 & ").  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for non-numeric time series data field (cannot create reports for non-numeric values)
        If bNonNumericField = True Then
            Dimensions.MyMsgBoxPrompt = "Error: Invalid (non-numeric) time series output field selected.  All the selected time series output fields should be numeric to create a Summary Report.  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Create array for output variable data for the user specified time period
        CreateOutputArrayFromDataView()

        'Display time series data in FlexGrid in output form
        DisplayOutputArrayInSummaryForm()

        'Reenable dataview flexgrid control
        DataViewOptionsFlexGrid.Enabled = True

    End Sub

    ''' <summary>
    ''' This checks that the binary file exists and is monthly, and finds the pumping and
    ''' unused-flow variables. It then asks for the output file and the surface return percentage
    ''' before writing.
    ''' </summary>
    Sub AWASImportFile()

        'Creates an AWAS import file from SW Unused Flow results

        'Disable dataview flexgrid while calculations proceed
        DataViewOptionsFlexGrid.Enabled = False

        If Text1.Text = "" Then
            Dimensions.MyMsgBoxPrompt = "Must select a StateCU binary file (*.BD1) data source before creating AWAS import file."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Open current binary file if it exists, otherwise exit
        If My.Computer.FileSystem.FileExists(Text1.Text) Then

            'Read file header and reset table - have to reread in this info since a different binary file may be open
            ReadFileHeaderIntoControlLists(Text1.Text)

            'Check for monthly data file
            If NumTSA <> 12 Then
                Dimensions.MyMsgBoxPrompt = "Selected StateCU binary file (*.BD1) does not have monthly time step. Unable to create AWAS import file. Choose another binary file."
                Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
                Dimensions.MyMsgBoxTitle = "Check Data"
                Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
                DataViewOptionsFlexGrid.Enabled = True
                Exit Sub
            End If

        Else
            Dimensions.MyMsgBoxPrompt = "Binary file does not exist.  Enter a valid StateCU binary file (*.BD1) data source before creating AWAS import file."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Find total diversions (pumping plus return flows plus unused flow) and unused flow return flows for use in creating AWAS import file
        'Loop through each time series variable for current binary file
        Dim tsvar As Short
        tsvar = 0
        FoundPumpingField = False
        PumpingFieldIndex = 0
        FoundUnusedField = False
        UnusedFieldIndex = 0
        ' If more than one variable carries the name, the last match wins. A PumpingFieldIndex of
        ' 0 means no pumping field was found.
        For tsvar = 1 To NumTSVar

            'Check to see if field name is for pumping (GW Diversion)
            If Trim(TSVarName(tsvar)) = "GW Diversion" Then
                FoundPumpingField = True
                PumpingFieldIndex = tsvar
            End If
        Next tsvar

        'Also loop through data again to find the unused flow field
        'Loop through each time series variable for current binary file
        'Unused diversion field depends on whether a pumping field was found
        If FoundPumpingField = True Then
            For tsvar = 1 To NumTSVar
                'Check to see if field name is for unused flow
                If Trim(TSVarName(tsvar)) = "SW & GW Non_Consumed" Then
                    FoundUnusedField = True
                    UnusedFieldIndex = tsvar
                End If
            Next tsvar
        Else
            For tsvar = 1 To NumTSVar
                'Check to see if field name is for unused flow
                If Trim(TSVarName(tsvar)) = "SW_Non_Consumed" Or Trim(TSVarName(tsvar)) = "SW_Non_Consumed_Total" Or Trim(TSVarName(tsvar)) = "Div Non-Consumed-Total" Then
                    FoundUnusedField = True
                    UnusedFieldIndex = tsvar
                End If
            Next tsvar
        End If

        If FoundUnusedField = False Then
            Dimensions.MyMsgBoxPrompt = "Unable to find unused diversion (return flows) field in StateCU binary file (*.BD1). Unable to create AWAS import file. (Note: This option only works for structure scenarios.)"
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Display save dialog for the AWAS import file and exit sub if user hits "cancel"
        CommonDialog2Save.OverwritePrompt = True
        CommonDialog2Save.Filter = "All Files (*.*)|*.*|AWAS Import File (*.txt)|*.txt"

        Dim filename_FileNameOnly As String
        Dim filename_ExtensionOnly As String
        filename_FileNameOnly = ""
        filename_ExtensionOnly = ""
        filename_FileNameOnly = My.Computer.FileSystem.GetFileInfo(Text1.Text).Name
        filename_ExtensionOnly = My.Computer.FileSystem.GetFileInfo(Text1.Text).Extension
        ' This strips the extension from the file name. For example, Name "run.bd1" (7 characters)
        ' minus Extension ".bd1" (4 characters) gives Mid(name, 1, 3) = "run", so the default name
        ' is "run_AWAS.txt". A name with no extension is kept whole.
        filename_FileNameOnly = Mid(filename_FileNameOnly, 1, Len(filename_FileNameOnly) - Len(filename_ExtensionOnly))
        CommonDialog2Save.FileName = filename_FileNameOnly & "_AWAS.txt"
        CommonDialog2Save.FilterIndex = 2
        CommonDialog2Save.Title = "Create AWAS Import File"
        Dim ReturnDialogResult As System.Windows.Forms.DialogResult

        ReturnDialogResult = CommonDialog2Save.ShowDialog()
        If ReturnDialogResult = Windows.Forms.DialogResult.Cancel Then
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        ' The user has already confirmed the overwrite, so the old file is removed and the writer
        ' starts with no file at that path.
        If My.Computer.FileSystem.FileExists(CommonDialog2Save.FileName) Then
            My.Computer.FileSystem.DeleteFile(CommonDialog2Save.FileName)
        End If

        Dim PercentString As String
        PercentString = ""
        PercentString = InputBox("Enter the percentage (0-100) of unused water that is surface returns (unlagged):", "StateCU - AWAS Import File", "0")
        ' A failed parse leaves 0, and so does an empty entry or Cancel, which returns "". Values
        ' outside 0 to 100 are also forced to 0. Parsing uses the current culture's number format.
        Single.TryParse(PercentString, SWReturnPercentage)
        If (SWReturnPercentage > 100) Or (SWReturnPercentage < 0) Then
            SWReturnPercentage = 0
        End If

        'This function assumes that output array has already been created and has all required data
        CreateAWASImportFileFromBinaryFile(CommonDialog2Save.FileName)

        'Reenable dataview flexgrid control
        DataViewOptionsFlexGrid.Enabled = True

    End Sub

    ''' <summary>
    ''' The checks run in this order: grid errors, structure count, a single field, and numeric
    ''' values. The output array is built only after all of them pass.
    ''' </summary>
    Sub STMReport()
        '=============================================================
        'ProcessSTMReport
        'Writes a StateMod STM report file
        'This sub is called from the ProcessDataView() sub.

        'Disable dataview flexgrid while calculations proceed
        DataViewOptionsFlexGrid.Enabled = False

        NoData = False

        'Check data for common errors
        CheckDataViewGrid()

        'Enable dataview grid and exit if errors
        If NoData = True Then
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for too many structures
        If NumStrFldFileTuplesToDisplayTotal > MaxNumStrSTMReport Then
            Dimensions.MyMsgBoxPrompt = "Error: Too many structures are selected (" & NumStrFldFileTuplesToDisplayTotal & ") for a StateMod STM Report (max=" & MaxNumStrSTMReport & ").  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check that only one field has been selected
        If NumFieldsToDisplayTotal > 1 Then
            Dimensions.MyMsgBoxPrompt = "Error: All the data view records must have the same time series output field for a StateMod STM report file (*.stm).  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for non-numeric time series data field (cannot create reports for non-numeric values)
        If bNonNumericField = True Then
            Dimensions.MyMsgBoxPrompt = "Error: Invalid (non-numeric) time series output field selected.  All the selected time series output fields should be numeric for a StateMod STM report file (*.stm).  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Create array for output variable data for the user specified time period
        CreateOutputArrayFromDataView()

        'Use this function if all required data (multiple columns) has been written to output array
        'This assumes that output array has already been created and has all required data
        WriteOutputArrayToSTMReportFile()

        'Reenable dataview flexgrid control
        DataViewOptionsFlexGrid.Enabled = True

    End Sub

    ''' <summary>
    ''' Same sequence as STMReport, except the limits apply to structures (one) and fields (100)
    ''' instead.
    ''' </summary>
    Sub CCRReport()
        '=============================================================
        'CCRReport
        'Writes a custom columnar report file
        'This sub is called from the ProcessDataView() sub.

        'Disable dataview flexgrid while calculations proceed
        DataViewOptionsFlexGrid.Enabled = False

        NoData = False

        'Check data for common errors
        CheckDataViewGrid()

        'Enable dataview grid and exit if errors
        If NoData = True Then
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check that only one record (structure) has been specified
        If NumStructuresToDisplayTotal > 1 Then
            Dimensions.MyMsgBoxPrompt = "Error: All the data view records must have the same structure for a custom columnar report file (*.ccr).  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for too many output fields
        If NumFieldsToDisplayTotal > 100 Then
            Dimensions.MyMsgBoxPrompt = "Error: Too many output fields are selected (" & NumFieldsToDisplayTotal & ") for a custom columnar report (max=" & 100 & ").  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for non-numeric time series data field (cannot create reports for non-numeric values)
        If bNonNumericField = True Then
            Dimensions.MyMsgBoxPrompt = "Error: Invalid (non-numeric) time series output field selected.  All the selected time series output fields should be numeric for a custom columnar report file (*.ccr).  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Create array for output variable data for the user specified time period
        CreateOutputArrayFromDataView()

        'Use this function if all required data (multiple columns) has been written to output array
        'This assumes that output array has already been created and has all required data
        WriteOutputArrayToCCRReportFile()

        'Reenable dataview flexgrid control
        DataViewOptionsFlexGrid.Enabled = True

    End Sub

    Sub TabularData()
        '=============================================================
        '=============================================================
        'Sort data view table data and display time series data in screen table

        'Disable dataview flexgrid while calculations proceed
        DataViewOptionsFlexGrid.Enabled = False

        NoData = False

        'Check data for common errors
        CheckDataViewGrid()

        'Enable dataview grid and exit if errors
        If NoData = True Then
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for too many structures
        If NumStrFldFileTuplesToDisplayTotal > 100 Then
            Dimensions.MyMsgBoxPrompt = "Error: Too many structures are selected (" & NumStrFldFileTuplesToDisplayTotal & ") for a Tabular Report (max=" & 100 & ").  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Create array for output variable data for the user specified time period
        CreateOutputArrayFromDataView()

        'Display time series data in FlexGrid in output form
        DisplayOutputArrayInTabularForm()

        'Reenable dataview flexgrid control
        DataViewOptionsFlexGrid.Enabled = True

        'Display tabular data form
        VB6.ShowForm(TabularReportForm, 1, Me)

    End Sub

    Sub GraphSelectedData()
        '==============================================================
        'Sort data view table data and display time series data in screen table
        'Disable dataview flexgrid while calculations proceed
        DataViewOptionsFlexGrid.Enabled = False

        NoData = False

        'Check data for common errors
        CheckDataViewGrid()

        'Enable dataview grid and exit if errors
        If NoData = True Then
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for too many structures
        If NumStrFldFileTuplesToDisplayTotal > 100 Then
            Dimensions.MyMsgBoxPrompt = "Error: Too many structures are selected (" & NumStrFldFileTuplesToDisplayTotal & ") for a Graph Report (max=" & 100 & ").  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Check for non-numeric time series data field (cannot create reports for non-numeric values)
        If bNonNumericField = True Then
            Dimensions.MyMsgBoxPrompt = "Error: Invalid (non-numeric) time series output field selected.  All the selected time series output fields should be numeric to create a graph.  Edit the data view table or select a different report type."
            Dimensions.MyMsgBoxStyle = MsgBoxStyle.Critical
            Dimensions.MyMsgBoxTitle = "Check Data"
            Dimensions.MyMsgBoxResponse = MsgBox(Dimensions.MyMsgBoxPrompt, Dimensions.MyMsgBoxStyle, Dimensions.MyMsgBoxTitle)
            DataViewOptionsFlexGrid.Enabled = True
            Exit Sub
        End If

        'Create array for output variable data for the user specified time period
        CreateOutputArrayFromDataView()

        'Display time series data in FlexGrid in output form
        DisplayOutputArrayInTabularForm()

        'Reenable dataview flexgrid control
        DataViewOptionsFlexGrid.Enabled = True

        'Create chart axis labels
        Dim YearString As String
        Dim MonthString As String
        Dim TSIDFirst As String
        Dim TSNameFirst As String

        YearString = "Time Series Data"
        MonthString = "Date"
        TSIDFirst = "StateCU Time Series Data"
        ' The arguments are passed by position. TSNameFirst holds the template file name and
        ' YearString holds the value label, whatever the variable names say.
        TSNameFirst = "StateCUMonthlyTimeSeriesChart.xlt"

        'Create monthly time series chart from tabular flexgrid data
        ExcelCharting.CreateExcelChartFromMonthlyTabularTimeSeriesFlexGrid(TabularReportForm.TabularReportGrid, TSNameFirst, MonthString, YearString, TSIDFirst)

    End Sub

End Class
