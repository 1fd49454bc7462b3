' Builds a monthly time-series chart in Excel from a grid of yearly rows with twelve month
' columns. Each sub attaches to a running Excel or starts one, and opens a new workbook from a
' template in the application folder. It flattens the grid into parallel date and value arrays,
' writes them to the template's "Data" sheet from row 3 down, and points the first series of the
' "Chart" sheet at those cells. The two subs differ only in the grid control they read and which
' rows they take. Under On Error Resume Next, only starting Excel and creating the workbook are
' checked; a failure there shows a message box and ends the sub.
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.Compatibility

Module ExcelCharting

    ''' <summary>
    ''' Charts an MSFlexGrid whose column 0 holds years and columns 1 to 12 hold monthly values; row
    ''' 0 and the last row are not read as data. Excel is left open and visible with the finished
    ''' chart, and nothing is returned to the caller.
    ''' </summary>
    Public Sub CreateExcelChartFromMonthlyFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef bWaterYear As Boolean, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)

        Dim TheDates(0, 0) As Date
        Dim Month As Short
        Dim t As Short
        Dim YearIndex As Short
        Dim i As Short
        Dim TheValues(0, 0) As Single

        On Error Resume Next
        ' GetObject with no path attaches to an Excel instance already running; if none is found
        ' it raises an error, which On Error Resume Next turns into the nonzero Err.Number tested
        ' below.
        Dim ExcelApp As Excel.Application = GetObject(, "Excel.Application")
        Dim DataChart As Excel.Chart
        Dim DataXLSheet As Excel.Worksheet
        Dim ExcelWkBk As Excel.Workbook

        If Err.Number <> 0 Then
            'Excel is not already open (or not registered in ROT)
            Err.Clear()
            ' A new instance is started only when none was found; such an instance starts hidden,
            ' which is why Visible is set at the end.
            ExcelApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = vbCritical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                Err.Clear()
                ' Workbooks.Add with a file path creates a new unsaved workbook copied from that
                ' template, which must sit in the application folder and contain a worksheet named
                ' Data and a chart sheet named Chart.
                ExcelWkBk = ExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
                If ExcelWkBk Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & ". [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = vbCritical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ' Only an instance this sub started is quit; in the branch below, where Excel
                    ' was already running, it is left open so the user's other workbooks stay
                    ' untouched.
                    ExcelApp.Quit()
                    Exit Sub
                End If
            End If
        Else
            ExcelWkBk = ExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ExcelWkBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & ". [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = vbCritical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        DataXLSheet = CType(ExcelWkBk.Worksheets("Data"), Excel.Worksheet)
        DataChart = CType(ExcelWkBk.Charts("Chart"), Excel.Chart)

        ' Each data row yields twelve entries in a single column, so the array maps onto one
        ' worksheet column: a grid with 7 rows has rows 1 to 5 read, giving 60 entries, indexes 0
        ' to 59.
        ReDim TheDates(12 * (MSFlexGridtoChart.Rows - 2) - 1, 0)
        ReDim TheValues(12 * (MSFlexGridtoChart.Rows - 2) - 1, 0)

        '  set the dates and values arrays
        t = 0
        ' With YearIndex 3 the month passed to DateSerial is shifted back three, so the first
        ' value is dated October of the year before the grid's first year.
        If bWaterYear Then
            YearIndex = 3 '0 if calendar year, 3 if water year
        Else
            YearIndex = 0
        End If

        For i = 1 To MSFlexGridtoChart.Rows - 2
            For Month = 1 To 12
                t += 1
                ' The year always comes from row 1 and t keeps counting across rows, so DateSerial
                ' rolls months over into later years: with 2000 in calendar mode, t = 13 gives
                ' DateSerial(2000, 13, 1), January 2001; in water-year mode t = 1 gives
                ' DateSerial(2000, -2, 1), October 1999. Successive rows are thus dated as
                ' successive years.
                TheDates(t - 1, 0) = DateSerial(CType(MSFlexGridtoChart.TextMatrix(1, 0), Integer), t - YearIndex, 1)
                ' Cell text is converted to Single; a blank or non-numeric cell raises an error
                ' that is resumed past, leaving that entry at zero.
                TheValues(t - 1, 0) = CType(MSFlexGridtoChart.TextMatrix(i, Month), Single)
            Next Month
        Next i

        'copy the dates and values to the spreadsheet
        With DataXLSheet
            ' Row 1 holds the title, row 2 the y-axis label, and data start at row 3, so t entries
            ' fill rows 3 to t + 2; rows up to 20000 are cleared first so no template values
            ' remain below a shorter series.
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            ' The t-by-1 array shape matches the one-column target range, so each entry lands in
            ' its own row.
            .Range(.Cells(3, 1), .Cells(t + 2, 1)).Value = VB6.CopyArray(TheDates)

            .Cells(1, 1).Value = strChartTitle
            .Cells(2, 2).Value = strYAxisLabel

            .Range(.Cells(3, 2), .Cells(20000, 2)).ClearContents()
            .Range(.Cells(3, 2), .Cells(t + 2, 2)).Value = VB6.CopyArray(TheValues)

        End With

        'activate the chart
        With DataChart
            .Activate()

            'set the x axis and y axis data
            .SeriesCollection(1).XValues = DataXLSheet.Range(DataXLSheet.Cells(3, 1), DataXLSheet.Cells(t + 2, 1))
            ' Binding the series to exactly rows 3 to t + 2 makes the chart span only the data
            ' just written, not the cleared rows below.
            .SeriesCollection(1).Values = DataXLSheet.Range(DataXLSheet.Cells(3, 2), DataXLSheet.Cells(t + 2, 2))

            'set the chart title
            .ChartTitle.Text = strChartTitle
            'set the x axis title
            .Axes(Microsoft.Office.Core.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            'set the primary y axis title
            .Axes(Microsoft.Office.Core.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            ' Refresh redraws the chart with the new ranges and titles before Excel is made
            ' visible.
            .Refresh()
        End With

        ' Shown last, so the user sees the workbook only once data and chart are in place.
        ExcelApp.Visible = True

    End Sub

    ''' <summary>
    ''' Works like the MSFlexGrid version but reads a DataGridView with no header row to skip: rows
    ''' 0 to RowCount - 1 are all charted, column 0 holding the year and columns 1 to 12 the months.
    ''' </summary>
    Public Sub CreateExcelChartFromMonthlyDataGridView(ByRef DataGridViewtoChart As Windows.Forms.DataGridView, ByRef bWaterYear As Boolean, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)

        Dim TheDates(0, 0) As Date
        Dim Month As Short
        Dim t As Short
        Dim YearIndex As Short
        Dim i As Short
        Dim TheValues(0, 0) As Single

        On Error Resume Next
        Dim ExcelApp As Excel.Application = GetObject(, "Excel.Application")
        Dim DataChart As Excel.Chart
        Dim DataXLSheet As Excel.Worksheet
        Dim ExcelWkBk As Excel.Workbook

        If Err.Number <> 0 Then
            'Excel is not already open (or not registered in ROT)
            Err.Clear()
            ExcelApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = vbCritical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                Err.Clear()
                ExcelWkBk = ExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
                If ExcelWkBk Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & ". [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = vbCritical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ExcelApp.Quit()
                    Exit Sub
                End If
            End If
        Else
            ExcelWkBk = ExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ExcelWkBk Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & ". [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = vbCritical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        DataXLSheet = CType(ExcelWkBk.Worksheets("Data"), Excel.Worksheet)
        DataChart = CType(ExcelWkBk.Charts("Chart"), Excel.Chart)

        ' Every grid row is charted here, so a grid with 5 rows gives 60 entries, indexes 0 to 59.
        ReDim TheDates(12 * DataGridViewtoChart.RowCount - 1, 0)
        ReDim TheValues(12 * DataGridViewtoChart.RowCount - 1, 0)

        '  set the dates and values arrays
        t = 0
        If bWaterYear Then
            YearIndex = 3 '0 if calendar year, 3 if water year
        Else
            YearIndex = 0
        End If

        '20090409 changed: i set to 0, was 1, and MSFlexGridtoChart.Rows - 2 to MSFlexGridtoChart.Rows - 1, to handle CY and WY conversion
        For i = 0 To DataGridViewtoChart.RowCount - 1
            For Month = 1 To 12
                t += 1
                ' DataGridView.Item takes column then row; the year comes from the first cell of
                ' row 0, and t running past 12 dates later rows as the following years.
                TheDates(t - 1, 0) = DateSerial(CType(DataGridViewtoChart.Item(0, 0).Value, Integer), t - YearIndex, 1)
                ' Month and i are Short and are widened to Integer for the Item indexer; a cell
                ' whose Value is Nothing converts to 0.
                TheValues(t - 1, 0) = CType(DataGridViewtoChart.Item(CType(Month, Integer), CType(i, Integer)).Value, Single)
            Next Month
        Next i

        'copy the dates and values to the spreadsheet
        With DataXLSheet
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            ' The arrays and sheet layout match the MSFlexGrid version, so one template serves
            ' both grid types.
            .Range(.Cells(3, 1), .Cells(t + 2, 1)).Value = VB6.CopyArray(TheDates)

            .Cells(1, 1).Value = strChartTitle
            .Cells(2, 2).Value = strYAxisLabel

            .Range(.Cells(3, 2), .Cells(20000, 2)).ClearContents()
            .Range(.Cells(3, 2), .Cells(t + 2, 2)).Value = VB6.CopyArray(TheValues)

        End With

        'activate the chart
        With DataChart
            .Activate()

            'set the x axis and y axis data
            .SeriesCollection(1).XValues = DataXLSheet.Range(DataXLSheet.Cells(3, 1), DataXLSheet.Cells(t + 2, 1))
            .SeriesCollection(1).Values = DataXLSheet.Range(DataXLSheet.Cells(3, 2), DataXLSheet.Cells(t + 2, 2))

            'set the chart title
            .ChartTitle.Text = strChartTitle
            'set the x axis title
            .Axes(Microsoft.Office.Core.XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            'set the primary y axis title
            .Axes(Microsoft.Office.Core.XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            .Refresh()
        End With

        ' Excel keeps running after the sub returns; closing it is left to the user.
        ExcelApp.Visible = True

    End Sub

End Module
