' Builds an Excel chart from a grid whose first column holds row labels and whose later column
' names each start with a year. It attaches to a running Excel or starts one, then creates a
' workbook from a template in the application folder. The "Data" sheet receives one date per year
' column in column A, the per-year totals across all rows in column B, and one column per included
' row from column C. The template chart's series are then pointed at those columns, and any series
' left over is deleted. Once error trapping is switched on, a failing statement does not stop the
' routine.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module ExcelCharting

    Public Sub CreateExcelChartFromAnnualCropAcreageDataGridView(ByRef DataGridViewtoChart As System.Windows.Forms.DataGridView, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel1 As String, ByRef strChartTitle As String)
        Dim datExlData(,) As DateTime
        Dim iColumn As Short
        Dim AlreadyIncludedDistricts As Short
        Dim iRow As Short
        Dim iExcelSeries As Short
        Dim sngTemp(,) As Single
        Dim dblXLValue As Single
        Dim sngRowValue As Single
        Dim chartWorkbook1 As Microsoft.Office.Interop.Excel.Workbook


        ReDim datExlData(0, 0)
        ReDim sngTemp(0, 0)


        ' After this, execution continues past any failing statement, so failures are detected by
        ' checking Err.Number or by testing for Nothing.
        On Error Resume Next
        ' With no path given, GetObject attaches to an Excel instance that is already running and
        ' raises an error if none exists.
        Dim excelapp1 As Microsoft.Office.Interop.Excel.Application = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            excelapp1 = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            ' Clearing here means the template message below reports only errors raised by
            ' Workbooks.Add.
            Err.Clear()
            chartWorkbook1 = excelapp1.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If chartWorkbook1 Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ' Excel is quit only in this branch, where this routine started it. The attached
                ' branch below leaves the user's Excel open.
                excelapp1.Quit()
                Exit Sub
            End If
        Else
            chartWorkbook1 = excelapp1.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If chartWorkbook1 Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & CStr(Err.Number) & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If


        Dim DataSheet As Microsoft.Office.Interop.Excel.Worksheet = chartWorkbook1.Worksheets("Data")
        Dim chtExcelChart As Microsoft.Office.Interop.Excel.Chart = chartWorkbook1.Charts("CropDistChart")

        ' Both arrays get one row per year column, excluding the label column, and a single column
        ' so Range assignments fill cells vertically. For example, six grid columns give indices 0
        ' to 4 for five years.
        ReDim datExlData(DataGridViewtoChart.Columns.Count - 1 - 1, 0)
        ReDim sngTemp(DataGridViewtoChart.Columns.Count - 1 - 1, 0)

        For iColumn = 1 To DataGridViewtoChart.Columns.Count - 1
            ' Val reads the leading number of the column name, so a column named "1998" becomes 1
            ' January 1998.
            datExlData(iColumn - 1, 0) = DateSerial(CInt(Val(DataGridViewtoChart.Columns(iColumn).Name)), 1, 1)
        Next iColumn

        With DataSheet
            .Cells(1, 1).Value = strChartTitle

            ' Old contents down to row 20000 are cleared first, so a shorter year list leaves no
            ' stale rows. The target rows run from 3 to Columns.Count + 1, which is rows 3 to 7
            ' for five years.
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            .Range(.Cells(3, 1), .Cells(DataGridViewtoChart.Columns.Count - 1 + 2, 1)).Value = VB6.CopyArray(datExlData)
        End With

        For iColumn = 1 To DataGridViewtoChart.Columns.Count - 1
            dblXLValue = 0
            For iRow = 0 To DataGridViewtoChart.Rows.Count - 1
                dblXLValue = dblXLValue + DataGridViewtoChart.Item(iColumn, iRow).Value
            Next iRow
            sngTemp(iColumn - 1, 0) = dblXLValue
        Next

        With DataSheet
            .Range(.Cells(3, 2), .Cells(20000, 2)).ClearContents()
            .Range(.Cells(3, 2), .Cells(DataGridViewtoChart.Columns.Count - 1 + 2, 2)).Value = VB6.CopyArray(sngTemp)
        End With


        With DataSheet
            ' Clearing from row 2 also removes old series headers in columns C through Y.
            .Range(.Cells(2, 3), .Cells(20000, 25)).ClearContents()
        End With

        ' The counter also chooses the sheet column, so the nth included row lands in column n +
        ' 2.
        AlreadyIncludedDistricts = 0
        For iRow = 0 To DataGridViewtoChart.Rows.Count - 1
            sngRowValue = 0
            For iColumn = 1 To DataGridViewtoChart.Columns.Count - 1
                sngRowValue = sngRowValue + DataGridViewtoChart.Item(iColumn, iRow).Value
            Next iColumn
            ' Rows whose values sum to zero or less get no sheet column and therefore no chart
            ' series. The sngTemp array is reused because the totals have already been written.
            If sngRowValue > 0# Then
                AlreadyIncludedDistricts = AlreadyIncludedDistricts + 1
                For iColumn = 1 To DataGridViewtoChart.Columns.Count - 1
                    sngTemp(iColumn - 1, 0) = CSng(DataGridViewtoChart.Item(iColumn, iRow).Value)
                Next iColumn
                With DataSheet
                    .Cells(2, AlreadyIncludedDistricts + 2).Value = DataGridViewtoChart.Item(0, iRow).Value
                    .Range(.Cells(3, AlreadyIncludedDistricts + 2), .Cells(DataGridViewtoChart.Columns.Count - 1 + 2, AlreadyIncludedDistricts + 2)).Value = VB6.CopyArray(sngTemp)
                End With
            End If
        Next iRow

        'Sort the data in the data sheet? No.

        With chtExcelChart
            .Activate()
            .ChartTitle.Text = strChartTitle
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory).AxisTitle.Text = strXAxisLabel
            .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue).AxisTitle.Text = strYAxisLabel1
            ' Counting down means each deletion cannot renumber series that are still to be
            ' visited. Series beyond the number of included rows are deleted. Included rows beyond
            ' the template's series count are written to the sheet but not charted.
            For iExcelSeries = .SeriesCollection.Count To 1 Step -1
                If iExcelSeries <= AlreadyIncludedDistricts Then
                    .SeriesCollection(iExcelSeries).XValues = DataSheet.Range(DataSheet.Cells(3, 1), DataSheet.Cells(DataGridViewtoChart.Columns.Count - 1 + 2, 1)).Value
                    .SeriesCollection(iExcelSeries).Values = DataSheet.Range(DataSheet.Cells(3, iExcelSeries + 2), DataSheet.Cells(DataGridViewtoChart.Columns.Count - 1 + 2, iExcelSeries + 2)).Value
                Else
                    .SeriesCollection(iExcelSeries).Delete()
                End If
            Next iExcelSeries
            .Refresh()
        End With

        ' Excel is made visible only at the end, once the chart is filled.
        excelapp1.Visible = True
    End Sub


End Module
