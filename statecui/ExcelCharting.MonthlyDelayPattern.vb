Imports Microsoft.Office.Core.MsoTriState
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module ExcelCharting

    Public Sub CreateExcelChartFromMonthlyDelayPatternFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        'Calling Arguments:

        'MSFlexGridtoChart - The FlexGrid containing the data to graph
        'strExcelAnnualDataTemplateFileName - The name of the Excel TEMPLATE file for the chart output
        '         NOTE - This file must be located in the main application folder (where the program executable is located)
        'strXAxisLabel - The text to be used as the X-Axis label
        'strYAxisLabel - the text to be used as the Y-Axis label
        'strChartTitle - The name of the monthly total chart

        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim m As Short
        Dim strSeriesNames(,) As String
        Dim flSeriesData(,) As Single
        ReDim strSeriesNames(0, 0)
        ReDim flSeriesData(0, 0)

        'first open Excel Application object.
        'Microsoft Excel Object Library reference must be
        'added to VB in Project-References dialog box

        On Error Resume Next
        Dim appExcel As Excel.Application
        appExcel = GetObject(, "Excel.Application")
        'see if an instance of Microsoft Excel is currently running
        Dim xlChartWorkbook As Microsoft.Office.Interop.Excel.Workbook
        ' With On Error Resume Next in force, a failed GetObject sets Err instead of throwing, so
        ' a nonzero Err.Number here means no running Excel instance was found.
        If Err.Number <> 0 Then
            Err.Clear()
            appExcel = CreateObject("Excel.Application")
            'if not, create a new instance of Microsoft Excel
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                Err.Clear()
                'create a new workbook based on the template
                xlChartWorkbook = appExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
                ' A failed Workbooks.Add leaves the workbook as Nothing, and Err still carries the
                ' reason, which is shown in the message.
                If xlChartWorkbook Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    appExcel.Quit()
                    Exit Sub
                End If
            End If
        Else
            xlChartWorkbook = appExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If xlChartWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If
        ' The template must contain a worksheet named "Data" and a chart sheet named "Chart".
        Dim xlDataSheet As Microsoft.Office.Interop.Excel.Worksheet = xlChartWorkbook.Worksheets("Data")
        Dim xlChartSheet As Microsoft.Office.Interop.Excel.Chart = xlChartWorkbook.Charts("Chart")

        'set the specific dimensions
        Dim intNumOfSeries, intNumOfCategories As Short
        intNumOfSeries = 0
        intNumOfCategories = 0

        'loop through flex grid and determine the number of data series (rows that have data other than in the first column - Series 1)
        For j = 1 To MSFlexGridtoChart.Rows
            If MSFlexGridtoChart.TextMatrix(j, 0) = "" Then GoTo NextJ
            'if this row has a numeric value in the first column then this is
            'considered a data series row
            If MSFlexGridtoChart.TextMatrix(j, 0) > 0 Then
                ' The series count becomes the index of the last row with a positive first-column
                ' value, so every row from 1 up to that row is charted, including skipped or blank
                ' rows in between.
                intNumOfSeries = j
                'loop through all of the columns in this series row to determine max number of categories
                For i = 1 To MSFlexGridtoChart.Cols
                    If MSFlexGridtoChart.TextMatrix(j, i) = "" Then GoTo NextI
                    If CSng(MSFlexGridtoChart.TextMatrix(j, i)) > 0 Then
                        If i > intNumOfCategories Then
                            ' The category count is the highest column holding a positive value in
                            ' any series row. Columns before it are written even if blank.
                            intNumOfCategories = i
                        End If
                    End If
NextI:          Next
            End If
NextJ:  Next

        'redim series name and data source arrays now that we now how many there are to load
        ReDim strSeriesNames(0 To 0, 0 To intNumOfSeries - 1)
        ' Column 0 holds grid row 0, the category labels, which land in sheet column A. Columns 1
        ' to intNumOfSeries hold the series values.
        ReDim flSeriesData(0 To intNumOfCategories - 1, 0 To intNumOfSeries + 1 - 1)

        'clear out the old data from the worksheet
        With xlDataSheet
            'column B should start on row 2
            .Cells(1, 1).Value = strChartTitle
            .Cells(2, 1).Value = "Month"
            .Range(.Cells(2, 2), .Cells(2, 20)).ClearContents()
            ' Clears columns A to T from row 3 to row 20000, so data left by the template below
            ' the new block is not charted.
            .Range(.Cells(3, 1), .Cells(20000, 20)).ClearContents()
        End With

        'now reload the data into the worksheet
        For k = 1 To intNumOfSeries
            strSeriesNames(0, k - 1) = MSFlexGridtoChart.TextMatrix(k, 0)
        Next
        ' The series names go in row 2 from column B, one per series. For example, 3 series fill
        ' B2:D2.
        xlDataSheet.Range(xlDataSheet.Cells(2, 2), xlDataSheet.Cells(2, intNumOfSeries + 2 - 1)).Value = VB6.CopyArray(strSeriesNames)

        'send each data series to the spreadsheet
        For i = 1 To intNumOfCategories
            For k = 0 To intNumOfSeries
                flSeriesData(i - 1, k + 1 - 1) = MSFlexGridtoChart.TextMatrix(k, i)
            Next
        Next
        ' For example, 12 categories and 3 series fill A3:D14.
        xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(intNumOfCategories + 3 - 1, intNumOfSeries + 2 - 1)).Value = VB6.CopyArray(flSeriesData)

        With xlChartSheet
            .Activate()
            'Must add chart title, x and y axis titles
            'Add data series to chart
            For m = 1 To intNumOfSeries
                'Source of the series
                .SeriesCollection.Add(Source:=xlDataSheet.Range(xlDataSheet.Cells(3, m + 1), xlDataSheet.Cells(intNumOfCategories + 1 + 2 - 1, m + 1)))
                'Labels
                .SeriesCollection(m).XValues = xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(intNumOfCategories + 1 + 2 - 1, 1)).Value
                'Values (series m is in column m + 1)
                .SeriesCollection(m).Values = xlDataSheet.Range(xlDataSheet.Cells(3, m + 1), xlDataSheet.Cells(intNumOfCategories + 1 + 2 - 1, m + 1)).Value
                'Name
                .SeriesCollection(m).Name = xlDataSheet.Cells(2, m + 1)
            Next

            ' The chart title and axis titles are assumed to exist in the template chart. Under
            ' Resume Next, a missing one is skipped without any message.
            .ChartTitle.Text = strChartTitle
            .Axes(Microsoft.Office.Core.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = "Month"
            .Axes(Microsoft.Office.Core.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = "Monthly Percentage of Total (%)"
            .Refresh()
        End With

        xlDataSheet.Activate()
        ' Excel is shown only after the data and chart are complete. The new workbook is left open
        ' and unsaved.
        appExcel.Visible = True

    End Sub

End Module
