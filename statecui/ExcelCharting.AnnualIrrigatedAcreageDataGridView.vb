Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Windows.Forms
Imports System.String
Imports Microsoft.Office.Interop

Partial Module ExcelCharting

    ''' <summary>
    ''' This fills the template's "Data" sheet from the grid and points the two template charts at
    ''' the new rows.
    ''' </summary>
    Public Sub CreateExcelChartFromAnnualIrrigatedAcreageDataGridView(ByRef DataGridViewtoChart As DataGridView, ByRef iGWGraphType As Short, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)

        'Data does not need to be modified in the datagridview but is just transferred to Excel for display,
        'similar to a report.

        'Make chart in Excel with detailed and summary data

        Dim datevalue(0, 0) As Date
        Dim i As Short
        Dim j As Short
        Dim chartarray(0, 0) As Single
        ' Failures are skipped while Excel and the workbook are set up, so Err is checked after
        ' those steps. Later failures, such as a template missing a named sheet or chart, go to
        ' ChartErr.
        On Error Resume Next
        'If Excel is already open and running then the following statement attaches to it, otherwise an error is raised
        Dim xlApp As Excel.Application = GetObject(, "Excel.Application")
        Dim xlIrrigationPlot As Excel.Chart, xlMaxPumpingPlot As Excel.Chart
        Dim xlDataSheet As Excel.Worksheet
        Dim xlWorkBook As Excel.Workbook
        If Err.Number <> 0 Then
            'Whoa, no Excel is running!
            Err.Clear()
            xlApp = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. " & "[" & "Error on CreateObject when creating the Excel.Application" & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                GoTo ErrHandler
            Else
                Err.Clear()
                ' The template is looked up in the program's own folder.
                xlWorkBook = xlApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
                ' A failed Add leaves the workbook as Nothing instead of raising an error, because
                ' errors are being skipped.
                If xlWorkBook Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    xlApp.Quit()
                    GoTo ErrHandler
                End If
            End If
        Else
            'Excel might be running see if we can add a new workbook
            xlWorkBook = xlApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If xlWorkBook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                GoTo ErrHandler
            End If
        End If
        On Error GoTo ChartErr
        'Get the data sheet and the charts of the template by name
        xlDataSheet = xlWorkBook.Worksheets("Data")
        ' These chart sheet names must match the template exactly.
        xlIrrigationPlot = CType(xlWorkBook.Charts("IrrigatedAcreageChart"), Excel.Chart)
        xlMaxPumpingPlot = CType(xlWorkBook.Charts("MaximumPumpingRateChart"), Excel.Chart)

        ReDim datevalue(DataGridViewtoChart.Rows.Count - 1, 0)
        ReDim chartarray(DataGridViewtoChart.Rows.Count - 1, 6)
        For i = 1 To DataGridViewtoChart.Rows.Count
            ' The first grid column holds the year, which becomes January 1 of that year, so 1998
            ' becomes 1/1/1998 and is written to column A.
            datevalue(i - 1, 0) = DateSerial(CInt(DataGridViewtoChart.Item(0, i - 1).Value), 1, 1)
        Next i

        'Put data in sheet for graph
        'Section is called "Data"

        'These things should be done on the data sheet
        With xlDataSheet.Cells(1, 1)
            .Value = strChartTitle
        End With
        With xlDataSheet.Cells(2, 1)
            .Value = DataGridViewtoChart.Columns(0).HeaderText.ToString
        End With

        ' This clears earlier year values in the template before the new rows are written. Rows
        ' past 20000 are left as they are.
        xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(20000, 1)).ClearContents()
        '20000 rows may not be enough for daily values (10 year average with 2 percent exceedence would be 500, if had daily us wds...
        'so just depend on clear contents below
        xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value = VB6.CopyArray(datevalue)

        'This would be the data for the four right axis graphs


        xlDataSheet.Range(xlDataSheet.Cells(2, 2), xlDataSheet.Cells(20000, 7)).ClearContents()

        For j = 1 To 4
            For i = 1 To DataGridViewtoChart.Rows.Count
                ' Grid columns 1 to 4 fill array columns 0 to 3, which land in sheet columns B to
                ' E.
                chartarray(i - 1, j - 1) = DataGridViewtoChart.Item(j, i - 1).Value
            Next i
        Next j

        For j = 7 To 8
            For i = 1 To DataGridViewtoChart.Rows.Count
                ' Grid columns 7 and 8 go to array columns 4 and 5 (7 - 3 = 4), which land in
                ' sheet columns F and G. Grid columns 5 and 6 are never copied.
                chartarray(i - 1, j - 3) = DataGridViewtoChart.Item(j, i - 1).Value
            Next i
        Next j

        With xlDataSheet.Cells(2, 2)
            .Value = DataGridViewtoChart.Columns(1).HeaderText
        End With
        With xlDataSheet.Cells(2, 3)
            .Value = DataGridViewtoChart.Columns(2).HeaderText
        End With
        With xlDataSheet.Cells(2, 4)
            .Value = DataGridViewtoChart.Columns(3).HeaderText
        End With
        With xlDataSheet.Cells(2, 5)
            .Value = DataGridViewtoChart.Columns(4).HeaderText
        End With
        With xlDataSheet.Cells(2, 6)
            .Value = DataGridViewtoChart.Columns(7).HeaderText
        End With
        With xlDataSheet.Cells(2, 7)
            .Value = DataGridViewtoChart.Columns(8).HeaderText
        End With


        ' Grid row 0 goes to sheet row 3, because rows 1 and 2 hold the title and the headers.
        ' With 10 grid rows the block is B3:G12.
        xlDataSheet.Range(xlDataSheet.Cells(3, 2), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 7)).Value = VB6.CopyArray(chartarray)

        'This would specify chart 1 with four graphs
        With xlIrrigationPlot
            .Activate()

            ' Each series is set from the same rows that were written above, so the x values and
            ' the y values have the same length.
            With .SeriesCollection(1)
                .XValues = xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value
                .Values = xlDataSheet.Range(xlDataSheet.Cells(3, 2), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 2)).Value
                ' Each series is named after the grid header written in row 2.
                .Name = xlDataSheet.Cells(2, 2).Value
            End With
            With .SeriesCollection(2)
                .XValues = xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value
                .Values = xlDataSheet.Range(xlDataSheet.Cells(3, 3), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 3)).Value
                .Name = xlDataSheet.Cells(2, 3).Value
            End With
            With .SeriesCollection(3)
                .XValues = xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value
                .Values = xlDataSheet.Range(xlDataSheet.Cells(3, 4), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 4)).Value
                .Name = xlDataSheet.Cells(2, 4).Value
            End With
            With .SeriesCollection(4)
                .XValues = xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value
                .Values = xlDataSheet.Range(xlDataSheet.Cells(3, 5), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 5)).Value
                .Name = xlDataSheet.Cells(2, 5).Value
            End With
            .Refresh()
        End With
        With xlMaxPumpingPlot
            .Activate()

            With .SeriesCollection(1)
                .XValues = xlDataSheet.Range(xlDataSheet.Cells(3, 1), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 1)).Value
                .Values = xlDataSheet.Range(xlDataSheet.Cells(3, 6), xlDataSheet.Cells(DataGridViewtoChart.Rows.Count + 2, 6)).Value
                .Name = xlDataSheet.Cells(2, 6).Value
            End With
            .Refresh()
        End With
        ' This brings the irrigated acreage chart back to the front, so it is the first sheet seen
        ' when Excel is shown.
        With xlIrrigationPlot
            .Activate()

        End With

        ' Excel is shown only after all the data is in place. The workbook stays open for the
        ' user.
        xlApp.Visible = True

        Exit Sub
ChartErr:
        MyMsgBoxPrompt = "Error filling the workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
        MyMsgBoxStyle = MsgBoxStyle.Critical
        MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        xlApp.Visible = True
        Exit Sub
ErrHandler:
        Exit Sub
    End Sub
End Module
