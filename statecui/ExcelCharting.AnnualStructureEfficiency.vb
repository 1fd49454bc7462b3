' Copies a year-by-column table shown in a grid into a new workbook made from an Excel template,
' then points that template's chart at the copied data. Both subs follow the same path. They
' attach to a running Excel or start one, and add a workbook from the template in the application
' folder. They write dates to column A of the sheet named Data and one series per grid column to
' the columns after it. Finally they bind each series of the chart named Chart to those ranges. On
' Error Resume Next is in force throughout, so failures other than the checked ones are passed
' over silently.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Partial Module ExcelCharting
	
    ''' <summary>
    ''' Row 0 of the grid holds series names and column 0 holds years, so the data block is rows 1
    ''' to Rows-1 and columns 1 to Cols-1.
    ''' </summary>
    Public Sub CreateExcelChartFromAnnualStructureEfficiencyFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        'Creates a new chart based on the first sheet of the workbook
        Dim AnnualDates(0, 0) As Date
        Dim i As Short
        Dim intChartSeriesCount As Short
        Dim j As Short
        Dim k As Short
        Dim AnnualDataArray(0, 0) As Object
        Dim ApExcel As Excel.Application
        Dim ApChart As Excel.Chart
        Dim ApWSheet As Excel.Worksheet
        Dim ApWorkbook As Excel.Workbook
        On Error Resume Next

        ' GetObject with an empty path attaches to an Excel that is already running; if none is
        ' running it raises an error, and that error is what sends control to CreateObject.
        ApExcel = GetObject(vbNullString, "Excel.Application")
        If Err.Number Then
            Err.Clear()
            ApExcel = CreateObject("Excel.Application", "")
            If Err.Number Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. " & "Graphing requires a recent version of Microsoft Excel to be installed. " & "[Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = VB.MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            Err.Clear()
            ' The workbook is a new copy of the template, so the template file is not modified
            ' here; it must contain a worksheet named Data and a chart named Chart.
            ApWorkbook = ApExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If ApWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = VB.MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ' Excel is quit only on this branch, where this sub started it; an instance the
                ' user already had open is left running in the other branch.
                ApExcel.Quit()
                Exit Sub
            End If
        Else
            ApWorkbook = ApExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If ApWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = VB.MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If
        ApWSheet = ApWorkbook.Worksheets.Item("Data")
        ApChart = ApWorkbook.Charts.Item("Chart")
        ' Upper bound Rows-2 gives one slot per data row: a grid with 11 rows (header plus 10
        ' years) yields indices 0 to 9.
        ReDim AnnualDates(MSFlexGridtoChart.Rows - 1 - 1, 0)
        ReDim AnnualDataArray(MSFlexGridtoChart.Rows - 1 - 1, 0)
        For j = 1 To MSFlexGridtoChart.Rows - 1
            ' Each year in column 0 becomes January 1 of that year, so 1995 is written as 1/1/1995
            ' and Excel can treat the category axis as dates.
            AnnualDates(j - 1, 0) = DateSerial(MSFlexGridtoChart.TextMatrix(j, 0), 1, 1) 'columns in AnnualDates() array start at 0
        Next j
        With ApWSheet
            .Cells(1, 1).Value = strChartTitle
            ' Rows 3 to 20000 of column A are cleared first so that years left in the template, or
            ' from an earlier longer table, do not trail after the new ones.
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            ' Data starts at sheet row 3 and ends at row Rows-1+2, so the 11-row example fills
            ' rows 3 to 12, one cell per array slot.
            .Range(.Cells(3, 1), .Cells(MSFlexGridtoChart.Rows - 1 + 2, 1)).Value = VB6.CopyArray(AnnualDates)
        End With
        'Setup the Years column
        With ApWSheet
            ' Series names in row 2 and all values below them are cleared for columns B through J
            ' before new series are written.
            .Range(.Cells(2, 2), .Cells(20000, 10)).ClearContents()
        End With
        intChartSeriesCount = 0
        For i = 1 To MSFlexGridtoChart.Cols - 1
            ' Columns with a blank header are passed over, and intChartSeriesCount packs the rest
            ' side by side: named grid columns 1, 2 and 4 with column 3 blank land in sheet
            ' columns B, C and D.
            If MSFlexGridtoChart.TextMatrix(0, i) <> "" Then 'insure we're not trying to include a blank column which may indicate the end of data
                intChartSeriesCount = intChartSeriesCount + 1
                ' One array is reused for every series, so each slot is reset before conversion;
                ' otherwise a failed conversion would leave the previous series' number in place.
                For j = 1 To MSFlexGridtoChart.Rows - 1
                    ' A cell CSng cannot convert raises an error that is skipped, so that slot
                    ' stays empty and is written as a blank cell.
                    AnnualDataArray(j - 1, 0) = Nothing
                    AnnualDataArray(j - 1, 0) = CSng(MSFlexGridtoChart.TextMatrix(j, i)) '- 1 columns in AnnualDataArray() array start at 0, therefore we must minus 1
                Next j
                With ApWSheet
                    ' Row 2 holds the series name, which the chart loop later reads back to name
                    ' the series.
                    .Cells(2, intChartSeriesCount + 1).Value = MSFlexGridtoChart.TextMatrix(0, i)
                    .Range(.Cells(3, intChartSeriesCount + 1), .Cells(MSFlexGridtoChart.Rows - 1 + 2, intChartSeriesCount + 1)).Value = VB6.CopyArray(AnnualDataArray)
                    'Setup the Series columns
                End With
            End If
        Next i

        With ApChart
            .Activate()
            .ChartTitle.Text = strChartTitle
            .Axes(XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            ' Series are matched to sheet columns by position: series k takes its values from
            ' column k+1 and shares the dates in column A as categories. Series already in the
            ' template are reused, and new ones are added only when the template has fewer than
            ' needed.
            For k = 1 To intChartSeriesCount
                If k > .SeriesCollection.Count Then
                    .SeriesCollection.Add()
                End If
                .SeriesCollection(k).XValues = ApWSheet.Range(ApWSheet.Cells(3, 1), ApWSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, 1)).Value
                .SeriesCollection(k).Values = ApWSheet.Range(ApWSheet.Cells(3, k + 1), ApWSheet.Cells(MSFlexGridtoChart.Rows - 1 + 2, k + 1)).Value
                .SeriesCollection(k).Name = ApWSheet.Cells(2, k + 1)
            Next k
            .Refresh()
        End With
        ApExcel.Visible = True 'This should be last
    End Sub

    ''' <summary>
    ''' Same workflow as the FlexGrid version, but every DataGridView row is data and series names
    ''' come from each column's HeaderText, so no row is skipped as a header and no column is
    ''' skipped for a blank name.
    ''' </summary>
    Public Sub CreateExcelChartFromAnnualStructureEfficiencyDataGridView(ByRef DataGridViewtoChart As Windows.Forms.DataGridView, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        'Creates a new chart based on the first sheet of the workbook
        Dim AnnualDates(0, 0) As Date
        Dim i As Short
        Dim intChartSeriesCount As Short
        Dim j As Short
        Dim AnnualDataArray(0, 0) As Object
        Dim ApExcel As Excel.Application
        Dim ApChart As Excel.Chart
        Dim ApWSheet As Excel.Worksheet
        Dim ApWorkbook As Excel.Workbook
        On Error Resume Next

        ApExcel = GetObject(vbNullString, "Excel.Application")
        If Err.Number Then
            Err.Clear()
            ApExcel = CreateObject("Excel.Application", "")
            If Err.Number Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. " & "Graphing requires a recent version of Microsoft Excel to be installed. " & "[Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = VB.MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            Err.Clear()
            ApWorkbook = ApExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If ApWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = VB.MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ApExcel.Quit()
                Exit Sub
            End If
        Else
            ApWorkbook = ApExcel.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If ApWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = VB.MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If

        ApWSheet = ApWorkbook.Worksheets.Item("Data")
        ApChart = ApWorkbook.Charts.Item("Chart")
        ' Upper bound Rows.Count-1 gives one slot per grid row; 10 rows give indices 0 to 9,
        ' written to sheet rows 3 to 12.
        ReDim AnnualDates(DataGridViewtoChart.Rows.Count - 1, 0)
        ReDim AnnualDataArray(DataGridViewtoChart.Rows.Count - 1, 0)
        For j = 1 To DataGridViewtoChart.Rows.Count
            ' Item takes the column first and the row second, so this reads the year in column 0
            ' of row j-1.
            AnnualDates(j - 1, 0) = DateSerial(DataGridViewtoChart.Item(0, j - 1).Value, 1, 1) 'columns in AnnualDates() array start at 0
        Next j
        With ApWSheet
            .Cells(1, 1).Value = strChartTitle
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            .Range(.Cells(3, 1), .Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value = VB6.CopyArray(AnnualDates)
        End With
        'Setup the Years column
        With ApWSheet
            .Range(.Cells(2, 2), .Cells(20000, 10)).ClearContents()
        End With
        For i = 1 To DataGridViewtoChart.Columns.Count - 1
            For j = 1 To DataGridViewtoChart.Rows.Count
                ' As in the FlexGrid version, an unconvertible cell stays empty rather than
                ' holding the previous column's value.
                AnnualDataArray(j - 1, 0) = Nothing
                AnnualDataArray(j - 1, 0) = CSng(DataGridViewtoChart.Item(i, j - 1).Value) '- 1 columns in AnnualDataArray() array start at 0, therefore we must minus 1
            Next j
            With ApWSheet
                ' Grid column i maps straight to sheet column i+1, so column 1 goes to B, with its
                ' header in row 2.
                .Cells(2, i + 1).Value = DataGridViewtoChart.Columns.Item(i).HeaderText
                .Range(.Cells(3, i + 1), .Cells(DataGridViewtoChart.Rows.Count + 2, i + 1)).Value = VB6.CopyArray(AnnualDataArray)
                'Setup the Series columns
            End With
        Next i

        With ApChart
            .Activate()
            .ChartTitle.Text = strChartTitle
            .Axes(XlAxisType.xlCategory, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strXAxisLabel
            .Axes(XlAxisType.xlValue, Excel.XlAxisGroup.xlPrimary).AxisTitle.Text = strYAxisLabel
            ' Each grid column from 1 onward gets the chart series of the same index, and template
            ' series are used before any new ones are added.
            For i = 1 To DataGridViewtoChart.Columns.Count - 1
                If i > .SeriesCollection.Count Then
                    .SeriesCollection.Add()
                End If
                .SeriesCollection(i).XValues = ApWSheet.Range(ApWSheet.Cells(3, 1), ApWSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value
                .SeriesCollection(i).Values = ApWSheet.Range(ApWSheet.Cells(3, i + 1), ApWSheet.Cells(DataGridViewtoChart.Rows.Count + 2, i + 1)).Value
                .SeriesCollection(i).Name = ApWSheet.Cells(2, i + 1)
            Next i
            .Refresh()
        End With
        ApExcel.Visible = True 'This should be last
    End Sub

End Module
