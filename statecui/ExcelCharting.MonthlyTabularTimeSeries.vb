Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Module ExcelCharting
    '*****************************************************************************************
    'CREATED AUGUST 8, 2000
    'PURPOSE:    This sub will create a MS Excel graph/chart of a monthly time series from the input multi-column tabular time series.
    '*****************************************************************************************
    Sub CreateExcelChartFromMonthlyTabularTimeSeriesFlexGrid(ByRef MSFlexGridtoChart As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        Dim dtm1DArray(0, 0) As Date
        Dim iEndCol, iDataDy, iCurrCol, iStartdataCol, iStartDataRow, iTimeSeriesData, iDataMo As Short
        Dim iChartSerial, iChartSeriesMax, iStartCol, iTitleCol, iTitleRow, iSeriesCol As Short
        Dim iDateCol, iFirstSeriesCol, iFirstDataRow, iHeaderRow, iTsCount, iDataYr As Short
        Dim iEndRow, i1MoTsInData, iGridRow, iStartRow, iCurrRow, iTsMonthsOfData, iLabelRow As Integer
        Dim s1DArray(0, 0) As Single
        Dim locApp As Microsoft.Office.Interop.Excel.Application 'Excel Application
        Dim oChart As Microsoft.Office.Interop.Excel.Chart 'Excel Chart
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet 'Excel sheet to work with
        Dim oBk As Microsoft.Office.Interop.Excel.Workbook 'Excel workbook

        ' Because errors resume silently from here on, each failure must be caught by checking Err
        ' or a Nothing result after the call.
        On Error Resume Next 'Turns on Error Resume Next for the function

        'Get a reference to an excel application.
        locApp = GetObject(, "Excel.Application")
        ' GetObject raises an error when no Excel instance is running, so the error is the signal
        ' to start a new one.
        If Err.Number <> 0 Then
            Err.Clear()
            'Application is not running, Start the application.
            locApp = CreateObject("Excel.Application", "")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            ' Clears the error left by a successful CreateObject so it is not reported in the
            ' workbook message below.
            Err.Clear()

            'open a new workbook based on the template from the Excel.application
            oBk = locApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If oBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                locApp.Quit()
                Exit Sub
            End If
        Else 'reuse the running excel.application
            'open a new workbook based on the template from the existing Excel.application
            oBk = locApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If oBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        'set up constants
        iStartDataRow = 4 'number of header rows in the grid
        iStartdataCol = 1 'the first column of the grid holds the dates
        ' Grid rows after the four header rows are months, e.g. 16 grid rows give 12 months; the
        ' count of series columns excludes the date column.
        i1MoTsInData = MSFlexGridtoChart.Rows - iStartDataRow
        iTimeSeriesData = MSFlexGridtoChart.Cols - iStartdataCol

        'assumes a worksheet named Data in the workbook to be modified
        oSheet = oBk.Worksheets("Data")

        'The chart sheet for the graph.
        oChart = oBk.Charts("Graph")

        'Fill in the excel spreadsheet in two parts:
        'First part: Fill in the dates for the date series.
        'Second part: Fill in each of the time series, one data column at a time.

        'The layout of the Data worksheet
        iHeaderRow = 5
        iTitleRow = 1
        iTitleCol = 1
        iDateCol = 1
        iFirstSeriesCol = iDateCol + 1
        iFirstDataRow = iHeaderRow + 1
        iTsMonthsOfData = i1MoTsInData
        iTsCount = iTimeSeriesData

        ' Arrays are N by 1 so each one matches the shape of a single-column range when assigned
        ' in one step.
        ReDim dtm1DArray(i1MoTsInData - 1, 0)
        ReDim s1DArray(i1MoTsInData - 1, 0)

        'fill in the array with the date values - one date column - to be copied over to the spreadsheet all at once.
        With MSFlexGridtoChart
            For iCurrRow = 1 To i1MoTsInData
                ' The date text is read as its first 4 characters for the year and its last 2 for
                ' the month, e.g. text of "1975 03" gives 1 March 1975.
                iDataYr = Val(Left(.TextMatrix(iStartDataRow - 1 + iCurrRow, 0), 4))
                iDataMo = Val(Right(.TextMatrix(iStartDataRow - 1 + iCurrRow, 0), 2))
                iDataDy = 1
                dtm1DArray(iCurrRow - 1, 0) = DateSerial(iDataYr, iDataMo, iDataDy)
            Next
        End With

        With oSheet
            'load in the header info on the spreadsheet
            .Cells(iTitleRow, iTitleCol).Value = strChartTitle
            'Column Headings
            .Cells(iFirstDataRow - 1, iDateCol).Value = "Date"

            'clear out the old date information before putting in the new.
            iStartRow = iFirstDataRow
            iStartCol = iDateCol
            ' Clears 30000 rows so a shorter series leaves no old dates from the template below
            ' its end.
            iEndRow = iFirstDataRow + 30000
            iEndCol = iDateCol
            .Range(.Cells(iStartRow, iStartCol), .Cells(iEndRow, iEndCol)).ClearContents()

            'then fill in the dates into the date column in the spreadsheet.
            iStartRow = iHeaderRow + 1
            iStartCol = iDateCol
            iEndRow = iHeaderRow + i1MoTsInData
            iEndCol = iDateCol
            .Range(.Cells(iStartRow, iStartCol), .Cells(iEndRow, iEndCol)).Value = VB6.CopyArray(dtm1DArray)
        End With

        'Now fill in the time series data for each column
        'clear out the old column labels and data columns before storing the new
        With oSheet
            ' Starts at row 2 (6 - 4), so the four grid header rows land on sheet rows 2 to 5. The
            ' clearing covers 51 series columns.
            iStartRow = iFirstDataRow - iStartDataRow
            iEndRow = iHeaderRow
            iStartCol = iFirstSeriesCol
            iEndCol = iFirstSeriesCol + 50
            .Range(.Cells(iStartRow, iStartCol), .Cells(iEndRow, iEndCol)).ClearContents()
            'clear out to end of file just in case too
            iStartRow = iHeaderRow + 1
            ' Clears old values below the new data in the same 51 columns.
            iEndRow = iHeaderRow + 30000
            iStartCol = iFirstSeriesCol
            iEndCol = iFirstSeriesCol + 50
            .Range(.Cells(iStartRow, iStartCol), .Cells(iEndRow, iEndCol)).ClearContents()
        End With

        For iCurrCol = iStartdataCol To iTimeSeriesData + iStartdataCol - 1

            'Set up destination column for the current tabular series data to be put in
            iSeriesCol = iFirstSeriesCol + iCurrCol - iStartdataCol

            'Put the column label into the worksheet
            For iGridRow = 0 To iStartDataRow - 1
                ' The last grid header row lands on row 5, the same row as the "Date" heading.
                iLabelRow = iFirstDataRow - iStartDataRow + iGridRow
                oSheet.Cells(iLabelRow, iSeriesCol).Value = MSFlexGridtoChart.TextMatrix(iGridRow, iCurrCol)
            Next

            'then read the values of the current time series column.
            For iCurrRow = 1 To i1MoTsInData
                iGridRow = iCurrRow + iStartDataRow - 1
                ' Val returns 0 for blank or non-numeric text, so such cells are written as zero,
                ' not left empty.
                s1DArray(iCurrRow - 1, 0) = Val(MSFlexGridtoChart.TextMatrix(iGridRow, iCurrCol))
            Next

            'Writing the whole column at once is much faster than writing to the spreadsheet one cell at a time.
            With oSheet
                iStartRow = iFirstDataRow
                iEndRow = iFirstDataRow + i1MoTsInData - 1
                iStartCol = iSeriesCol
                iEndCol = iSeriesCol
                .Range(.Cells(iStartRow, iStartCol), .Cells(iEndRow, iEndCol)).Value = VB6.CopyArray(s1DArray)

                'flag missing values with "" so excel doesn't plot them as -999.
                For iCurrRow = 1 To i1MoTsInData
                    ' Only exact -999 values are blanked; the whole column was already written, so
                    ' these cells are overwritten one at a time.
                    If s1DArray(iCurrRow - 1, 0) = -999 Then
                        .Cells(iStartRow + iCurrRow - 1, iStartCol).Value = ""
                    End If
                Next
            End With
        Next

        'update chart here
        With oChart
            .Activate()

            .HasLegend = True
            'load in the axis headings
            .ChartTitle.Text = strChartTitle
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            'check if there are more series than we have chart plotseries
            iChartSeriesMax = .SeriesCollection().Count
            ' Extra series are still written to the Data sheet but are not plotted.
            If iTimeSeriesData > iChartSeriesMax Then
                MyMsgBoxPrompt = "Warning: the excel template workbook has fewer graph series (" & iChartSeriesMax & ") than were selected to be graphed (" & iTimeSeriesData & "). However, all the selected data are in the ""Data"" worksheet so the graph can be updated and pointed to the data.  Please increment the number of series in the template to prevent this from occurring, again, in the future."
                MyMsgBoxStyle = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
            ' Walks backwards so deleting a series does not shift the indexes of series not yet
            ' visited.
            For iChartSerial = iChartSeriesMax To 1 Step -1
                If iChartSerial <= iTimeSeriesData Then
                    iStartRow = iFirstDataRow
                    iEndRow = iFirstDataRow + i1MoTsInData - 1
                    iStartCol = iDateCol
                    iEndCol = iDateCol

                    ' Every kept series shares the same date column as its X values.
                    .SeriesCollection(iChartSerial).XValues = oSheet.Range(oSheet.Cells(iStartRow, iStartCol), oSheet.Cells(iEndRow, iEndCol))

                    ' Chart series n plots sheet column n + 1, which holds grid column n.
                    iSeriesCol = iFirstSeriesCol + iChartSerial - 1
                    iStartRow = iFirstDataRow
                    iEndRow = iFirstDataRow + i1MoTsInData - 1
                    iStartCol = iSeriesCol
                    iEndCol = iSeriesCol

                    .SeriesCollection(iChartSerial).Values = oSheet.Range(oSheet.Cells(iStartRow, iStartCol), oSheet.Cells(iEndRow, iEndCol))
                Else
                    ' Series beyond the grid's column count are removed along with their legend
                    ' entry at the same index.
                    .SeriesCollection(iChartSerial).Delete()
                    .Legend.LegendEntries(iChartSerial).Delete()

                End If
            Next iChartSerial

            'update chart
            .Refresh()

            'make sure the legend is visible
            .HasLegend = True
        End With

        'make the Excel workbook visible
        locApp.Visible = True
    End Sub

End Module
