' Copies a year-by-column crop acreage grid from an MSFlexGrid into a new Excel workbook built
' from a template, then points the template's chart series at the copied data. It reuses a running
' Excel instance, or starts one if none is found. Grid row 0 holds the headers, and rows 1 through
' Rows-2 hold the data, so the grid's last row is never copied. Column 0 holds years, and the
' global iclim decides whether grid column 1 is worksheet column B's data or the first crop
' series.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports Microsoft
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO

Partial Module ExcelCharting
    Public Sub CreateExcelChartFromAnnualCropAcreageFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef strExcelAnnualDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel1 As String, ByRef strChartTitle As String)
        Dim DateArray(0, 0) As Date
        Dim i, j, k, iseries, ImaxSeries As Short
        Dim ValueArray(0, 0) As Single

        ' Execution continues past every failing statement from here on, and the Err.Number and Is
        ' Nothing checks below depend on this to detect failures.
        On Error Resume Next
        ' --------------------------------------------------------
        'connect to Excel 
        ' --------------------------------------------------------
        ' --------------------------------------------------------
        ' get a running instance of Excel
        ' --------------------------------------------------------
        Dim ExcelObj As Microsoft.Office.Interop.Excel.Application = GetObject(, "Excel.Application")
        Dim ChartObject As Microsoft.Office.Interop.Excel.Chart
        Dim WorkSheetObject As Microsoft.Office.Interop.Excel.Worksheet
        Dim WorkBookObject As Microsoft.Office.Interop.Excel.Workbook
        ' --------------------------------------------------------
        ' check for an error trying to get a running instance
        ' if error, then start an instance of Excel
        ' --------------------------------------------------------
        If Err.Number <> 0 Then
            ' Clearing the error from the failed GetObject means the next check sees only the
            ' result of CreateObject.
            Err.Clear()
            ExcelObj = CreateObject("Excel.Application")
            ' --------------------------------------------------------
            ' check for an error starting an instance of Excel
            ' if error, exit because excel is not installed
            ' --------------------------------------------------------
            If Err.Number <> 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. [Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OKOnly
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
                ' --------------------------------------------------------
                ' open an new excel workbook, using the template file
                ' --------------------------------------------------------
            Else
                Err.Clear()
                'connect to Excel 
                WorkBookObject = ExcelObj.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
                ' A failed Workbooks.Add is resumed rather than thrown, so the workbook variable
                ' is left as Nothing and that is what gets tested.
                If WorkBookObject Is Nothing Then
                    MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                    MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OKOnly
                    MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ' Excel is shut down only in this branch, where this routine started it; in
                    ' the running-instance branch below, the user's Excel stays open.
                    ExcelObj.Quit()
                    Exit Sub
                End If
            End If
            ' --------------------------------------------------------
            ' open an new excel workbook, using the template file
            ' --------------------------------------------------------
        Else
            WorkBookObject = ExcelObj.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName)
            If WorkBookObject Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelAnnualDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OKOnly
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If
        ' --------------------------------------------------------
        'connect to Excel worksheets
        ' --------------------------------------------------------
        WorkSheetObject = WorkBookObject.Worksheets("Data")
        ' The template must contain a worksheet named "Data" and a chart sheet named
        ' "CropDistChart"; otherwise later calls on these objects fail silently.
        ChartObject = WorkBookObject.Charts("CropDistChart")

        ' --------------------------------------------------------
        ' Copy data to excel file
        ' --------------------------------------------------------
        ReDim DateArray(MSFlexGridtoChart.Rows - 2 - 1, 0)
        ' One slot per data row. For example, a grid with Rows = 12 has data rows 1 to 10, giving
        ' indices 0 to 9, which map to worksheet rows 3 to 12 (Rows - 2 + 2).
        ReDim ValueArray(MSFlexGridtoChart.Rows - 2 - 1, 0)
        For i = 1 To MSFlexGridtoChart.Rows - 2
            ' Each year in column 0 becomes January 1 of that year, so the chart's category axis
            ' receives real dates.
            DateArray(i - 1, 0) = DateSerial(CInt(MSFlexGridtoChart.TextMatrix(i, 0)), 1, 1)
        Next
        'Put Dates in Excel
        With WorkSheetObject
            .Cells(1, 1).Value = strChartTitle
            ' Clearing down to row 20000 removes any template rows left beyond the current data
            ' length.
            .Range(.Cells(3, 1), .Cells(20000, 1)).ClearContents()
            .Range(.Cells(3, 1), .Cells(MSFlexGridtoChart.Rows - 2 + 2, 1)).Value = VB6.CopyArray(DateArray)
        End With

        'get values into Excel
        If iclim = 0 Then
            ' With iclim = 0, column B is filled with the constant 1 instead of grid values.
            For i = 1 To MSFlexGridtoChart.Rows - 2
                ValueArray(i - 1, 0) = 1
            Next
        Else
            For i = 1 To MSFlexGridtoChart.Rows - 2
                ValueArray(i - 1, 0) = CSng(MSFlexGridtoChart.TextMatrix(i, 1))
            Next
        End If
        'Put Values in Excel
        With WorkSheetObject
            .Range(.Cells(3, 2), .Cells(20000, 2)).ClearContents()
            .Range(.Cells(3, 2), .Cells(MSFlexGridtoChart.Rows - 2 + 2, 2)).Value = VB6.CopyArray(ValueArray)
        End With
        'clear the crop columns
        With WorkSheetObject
            ' Clears columns C through Y from row 2, which removes both stale header names and
            ' stale data before the crop columns are rewritten.
            .Range(.Cells(2, 3), .Cells(20000, 25)).ClearContents()
        End With

        k = 0
        If iclim = 0 Then
            ' Crop series start at grid column 1 when iclim = 0; otherwise they start at column 2,
            ' because column 1 was already written to column B.
            ImaxSeries = 1
        Else
            ImaxSeries = 2
        End If
        For j = ImaxSeries To MSFlexGridtoChart.Cols - 1
            ' Columns with a blank header are skipped, and k counts only written columns, so sheet
            ' columns from C onward stay contiguous. For example, if grid column 3 is blank, grid
            ' column 4 goes to column D rather than E.
            If MSFlexGridtoChart.TextMatrix(0, j) <> "" Then
                k = k + 1

                For i = 1 To MSFlexGridtoChart.Rows - 2
                    ValueArray(i - 1, 0) = CSng(MSFlexGridtoChart.TextMatrix(i, j))
                Next
                'Put Values in Excel
                With WorkSheetObject
                    .Cells(2, k + 2).Value = MSFlexGridtoChart.TextMatrix(0, j)
                    .Range(.Cells(3, k + 2), .Cells(MSFlexGridtoChart.Rows - 2 + 2, k + 2)).Value = VB6.CopyArray(ValueArray)
                    For i = 1 To MSFlexGridtoChart.Rows - 2
                        ' Any cell whose grid text is not numeric is blanked after the block
                        ' write, so the chart treats it as an empty point rather than as a number.
                        If Not IsNumeric(MSFlexGridtoChart.TextMatrix(i, j)) Then .Cells(i + 2, k + 2).ClearContents()
                    Next
                End With
            End If
        Next

        With ChartObject
            .Activate()
            .ChartTitle.Text = strChartTitle
            With .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlCategory, Microsoft.Office.Interop.Excel.XlAxisGroup.xlPrimary)
                .AxisTitle.Text = strXAxisLabel
            End With
            With .Axes(Microsoft.Office.Interop.Excel.XlAxisType.xlValue)
                .AxisTitle.Text = strYAxisLabel1
            End With

            ' Walking from the last series down means that deleting a series never shifts the
            ' index of a series still to be visited.
            For iseries = .SeriesCollection.Count To 1 Step -1
                'set the x-axis to dates
                If iseries <= k Then
                    ' Series n is bound to the date column for its x values and to sheet column n
                    ' + 2 for its values, which matches the k + 2 layout used above.
                    .SeriesCollection(iseries).XValues = WorkSheetObject.Range(WorkSheetObject.Cells(3, 1), WorkSheetObject.Cells(MSFlexGridtoChart.Rows - 2 + 2, 1)).Value
                    .SeriesCollection(iseries).Values = WorkSheetObject.Range(WorkSheetObject.Cells(3, iseries + 2), WorkSheetObject.Cells(MSFlexGridtoChart.Rows - 2 + 2, iseries + 2)).Value
                Else
                    ' Template series beyond the k columns written here have no data, so they are
                    ' removed.
                    .SeriesCollection(iseries).Delete()
                End If
            Next
            .Refresh()
        End With
        ChartObject = Nothing
        ' Making Excel visible only at the end hides the data and chart updates until they are
        ' done.
        ExcelObj.Visible = True
        Exit Sub

    End Sub
End Module
