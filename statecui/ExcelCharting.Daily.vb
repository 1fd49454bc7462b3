Imports Microsoft.VisualBasic.Compatibility
Imports Excel = Microsoft.Office.Interop.Excel

Partial Module ExcelCharting


    Public Sub CreateExcelChartFromDailyFlexGrid(ByRef MSFlexGridtoChart As AxMSFlexGridLib.AxMSFlexGrid, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        ' Dimension variables to hold a handle to Excel and the actual chart
        Dim objApp_Excel As Excel.Application ' The Excel Application
        Dim objChart_Excel As Excel.Chart ' The chart within Excel.   Charts are actually resources of the workbook
        Dim objWkb_Excel As Excel.Workbook ' The workbook
        Dim WorkSheet As Excel.Worksheet ' A worksheet within the workbook.

        Dim floX As Single(,)
        ReDim floX(0, 0)
        Dim sngRows As Short
        Dim floY As Single(,)
        ReDim floY(0, 0)

        Dim j As Short

        ' This stays in force for the whole routine. After the workbook checks, any failing call,
        ' such as a missing "Data" or "Chart" sheet, series 1 or axis title in the template, is
        ' skipped with no message.
        On Error Resume Next

        ' With no path given, GetObject only attaches to an Excel instance that is already
        ' running, and Err.Number stays 0 when one is found. The new workbook is added to that
        ' instance.
        objApp_Excel = CType(GetObject(, "Excel.Application"), Excel.Application)  ' See if Excel is already opened with the template

        If Err.Number = 0 Then
            'Excel is already opened
            ' Open the workbook -- the template is based on 1 worksheet labeled "Data" and a 1 chart sheet labeled "Chart"
            objWkb_Excel = objApp_Excel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If objWkb_Excel Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        Else
            ' GetObject left Err set when no Excel was running, so it must be cleared here or the
            ' CreateObject check below would always report failure.
            Err.Clear()
            objApp_Excel = CType(CreateObject("Excel.Application"), Excel.Application) ' Open a new instance of Excel Application

            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                ' Clear again so that the message below reports only the error from Workbooks.Add.
                Err.Clear()
                objWkb_Excel = objApp_Excel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
                If objWkb_Excel Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    objApp_Excel.Quit()
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(objApp_Excel)
                    Exit Sub
                End If
            End If
        End If

        ' Grab a handle for the worksheets and charts (must name if from left to right in the order: Data, Chart)
        WorkSheet = objWkb_Excel.Worksheets("Data")
        objChart_Excel = objWkb_Excel.Charts("Chart")

        ' The column, row locations of all entries was determined during the creation of the template worksheet
        sngRows = 0
        ' Row 0 is the header row. Rows with a blank first column are skipped in both passes, so
        ' the count here always matches the rows filled below.
        For j = 1 To MSFlexGridtoChart.Rows - 1
            If MSFlexGridtoChart.get_TextMatrix(j, 0) <> "" Then
                sngRows = sngRows + 1
            End If
        Next j
        ' The arrays are shaped as rows by one column so that each one fills a single worksheet
        ' column.
        ReDim floX(sngRows - 1, 0)
        ReDim floY(sngRows - 1, 0)

        sngRows = 0
        For j = 1 To MSFlexGridtoChart.Rows - 1
            If MSFlexGridtoChart.get_TextMatrix(j, 0) <> "" Then
                sngRows = sngRows + 1
                ' Val reads the leading number and returns 0 for text that does not start with
                ' one. For example, "12.5 cfs" gives 12.5.
                floX(sngRows - 1, 0) = CDbl(Val(MSFlexGridtoChart.get_TextMatrix(j, 0)))
                floY(sngRows - 1, 0) = CDbl(Val(MSFlexGridtoChart.get_TextMatrix(j, 1)))
            End If
        Next j

        With WorkSheet
            ' Only rows 3 to 20000 are cleared. Rows 1 and 2 hold the title and labels, and data
            ' always starts at row 3.
            .Range(.Cells.Item(3, 1), .Cells.Item(20000, 1)).ClearContents()
            ' The n-by-1 array matches a one-column range exactly. For example, 10 points go to
            ' A3:A12 (rows 3 to sngRows + 2).
            .Range(.Cells.Item(3, 1), .Cells.Item(sngRows + 2, 1)).Value = VB6.CopyArray(floX)  'Copy a 2 dimensional array into the worksheet as a block - location of upper left corner of resulting range object
            .Cells.Item(1, 1).Value = strChartTitle
            .Cells.Item(2, 1).Value = strXAxisLabel
            .Cells.Item(2, 2).Value = strYAxisLabel
            .Range(.Cells.Item(3, 2), .Cells.Item(20000, 2)).ClearContents()
            .Range(.Cells.Item(3, 2), .Cells.Item(sngRows + 2, 2)).Value = VB6.CopyArray(floY)  'Copy a 2 dimensional array into the worksheet as a block - location of upper left corner of resulting range object
        End With

        ' *************************************
        ' Assign data to the chart sheet (note that since the chart in Excel has it's own chart sheet, it doesn't need it's data assigned except it's own chart title and labels(if any, maybe added to the template later)
        With objChart_Excel
            .Activate()  ' Must tell the chart that we are working with it once opened or it loses the Charts from the sheet.
            'Assign data to the existing series that may have been added as part of the template since that is the easough way to do this
            'there is no way of defining the maximum number of rows to push into the chart (both Excel and StateRPT Data sheet will pass whatever data items they have
            .SeriesCollection(1).XValues =
                WorkSheet.Range(WorkSheet.Cells.Item(3, 1), WorkSheet.Cells.Item(sngRows + 2, 1)).Value
            .SeriesCollection(1).Values =
                WorkSheet.Range(WorkSheet.Cells.Item(3, 2), WorkSheet.Cells.Item(sngRows + 2, 2)).Value
            .ChartTitle.Text = strChartTitle
            ' Only the text is set. The axis title must already be switched on in the template.
            .Axes(Microsoft.Office.Core.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Core.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            .Refresh()  'Refresh the chart
        End With

        ' ******************************************************
        ' Now show Excel with the filled data
        objApp_Excel.Visible = True
        'And we are done....
    End Sub


    Public Sub CreateExcelChartFromDailyDataGridView(ByRef DataGridViewtoChart As System.Windows.Forms.DataGridView, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        ' Dimension variables to hold a handle to Excel and the actual chart
        Dim objApp_Excel As Excel.Application ' The Excel Application
        Dim objChart_Excel As Excel.Chart ' The chart within Excel.   Charts are actually resources of the workbook
        Dim objWkb_Excel As Excel.Workbook ' The workbook
        Dim WorkSheet As Excel.Worksheet ' A worksheet within the workbook.

        Dim floX As Single(,)
        ReDim floX(0, 0)
        Dim sngRows As Short
        Dim floY As Single(,)
        ReDim floY(0, 0)

        Dim j As Short

        On Error Resume Next

        objApp_Excel = CType(GetObject(, "Excel.Application"), Excel.Application)  ' See if Excel is already opened with the template

        If Err.Number = 0 Then
            'Excel is already opened
            ' Open the workbook -- the template is based on 1 worksheet labeled "Data" and a 1 chart sheet labeled "Chart"
            objWkb_Excel = objApp_Excel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If objWkb_Excel Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        Else
            Err.Clear()
            objApp_Excel = CType(CreateObject("Excel.Application"), Excel.Application) ' Open a new instance of Excel Application

            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            Else
                Err.Clear()
                objWkb_Excel = objApp_Excel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
                If objWkb_Excel Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    objApp_Excel.Quit()
                    Exit Sub
                End If
            End If
        End If

        ' Grab a handle for the worksheets and charts (must name if from left to right in the order: Data, Chart)
        WorkSheet = objWkb_Excel.Worksheets("Data")
        objChart_Excel = objWkb_Excel.Charts("Chart")

        ' The column, row locations of all entries was determined during the creation of the template worksheet
        sngRows = 0
        ' Every row in the grid is counted, with no check for blank cells.
        For j = 1 To DataGridViewtoChart.Rows.Count
            sngRows = sngRows + 1
        Next j
        ReDim floX(sngRows - 1, 0)
        ReDim floY(sngRows - 1, 0)

        sngRows = 0
        For j = 1 To DataGridViewtoChart.Rows.Count
            sngRows = sngRows + 1
            ' Grid rows are zero-based while j starts at 1, so the running count minus one is used
            ' as the row index. The cell value is converted to Single when it is assigned.
            floX(sngRows - 1, 0) = DataGridViewtoChart.Item(0, sngRows - 1).Value
            floY(sngRows - 1, 0) = DataGridViewtoChart.Item(1, sngRows - 1).Value
        Next j

        With WorkSheet
            ' This is the same sheet layout as the FlexGrid version: title in A1, labels in A2 and
            ' B2, data from row 3.
            .Range(.Cells.Item(3, 1), .Cells.Item(20000, 1)).ClearContents()
            .Range(.Cells.Item(3, 1), .Cells.Item(sngRows + 2, 1)).Value = VB6.CopyArray(floX)  'Copy a 2 dimensional array into the worksheet as a block - location of upper left corner of resulting range object
            .Cells.Item(1, 1).Value = strChartTitle
            .Cells.Item(2, 1).Value = strXAxisLabel
            .Cells.Item(2, 2).Value = strYAxisLabel
            .Range(.Cells.Item(3, 2), .Cells.Item(20000, 2)).ClearContents()
            .Range(.Cells.Item(3, 2), .Cells.Item(sngRows + 2, 2)).Value = VB6.CopyArray(floY)  'Copy a 2 dimensional array into the worksheet as a block - location of upper left corner of resulting range object
        End With

        ' *************************************
        ' Assign data to the chart sheet (note that since the chart in Excel has it's own chart sheet, it doesn't need it's data assigned except it's own chart title and labels(if any, maybe added to the template later)
        With objChart_Excel
            ' The steps below follow the same order and template rules as the FlexGrid version.
            .Activate()  ' Must tell the chart that we are working with it once opened or it loses the Charts from the sheet.
            'Assign data to the existing series that may have been added as part of the template since that is the easough way to do this
            'there is no way of defining the maximum number of rows to push into the chart (both Excel and StateRPT Data sheet will pass whatever data items they have
            .SeriesCollection(1).XValues =
                WorkSheet.Range(WorkSheet.Cells.Item(3, 1), WorkSheet.Cells.Item(sngRows + 2, 1)).Value
            .SeriesCollection(1).Values =
                WorkSheet.Range(WorkSheet.Cells.Item(3, 2), WorkSheet.Cells.Item(sngRows + 2, 2)).Value
            .ChartTitle.Text = strChartTitle
            .Axes(Microsoft.Office.Core.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Core.XlAxisType.xlValue, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            .Refresh()  'Refresh the chart
        End With

        ' ******************************************************
        ' Now show Excel with the filled data
        objApp_Excel.Visible = True
        'And we are done....
    End Sub


    Public Function MonthStringToInteger(ByRef strMonth As String) As Short
        '*******************************
        ' Returns the 1 based integer corresponding to the month... returns 0 if unknown
        Select Case Trim(LCase(strMonth))
            Case "january", "jan"
                MonthStringToInteger = 1
            Case "february", "feb"
                MonthStringToInteger = 2
            Case "march", "mar"
                MonthStringToInteger = 3
            Case "april", "apr"
                MonthStringToInteger = 4
            ' May needs only one case because its full name and three-letter form are the same.
            Case "may"
                MonthStringToInteger = 5
            Case "june", "jun"
                MonthStringToInteger = 6
            Case "july", "jul"
                MonthStringToInteger = 7
            Case "august", "aug"
                MonthStringToInteger = 8
            Case "september", "sep"
                MonthStringToInteger = 9
            Case "october", "oct"
                MonthStringToInteger = 10
            Case "november", "nov"
                MonthStringToInteger = 11
            Case "december", "dec"
                MonthStringToInteger = 12
            ' Callers must treat 0 as "not a month", because valid results are always 1 to 12.
            Case Else
                MonthStringToInteger = 0
        End Select

    End Function

End Module
