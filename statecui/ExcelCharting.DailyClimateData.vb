' Copies a daily climate table into a new Excel workbook and then shows Excel. The table has one
' row per year and month, with a column for each day, and can come from either an MSFlexGrid or a
' DataGridView. Both subs take the same path: attach to a running Excel or start one, add a
' workbook based on a template in the application folder, and read the first and last rows to size
' a date series covering whole months. Each month row is written twice: as it is into the "Raw
' Data" sheet, and unrolled into one date column and one value column on the "Processed Data"
' sheet. The template must contain those two worksheets and a chart named "Chart"; the subs only
' fill cells and do not modify the chart.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Core
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Excel = Microsoft.Office.Interop.Excel
Partial Module ExcelCharting


    ''' <summary>
    ''' Reads a FlexGrid whose row 0 is a header and whose later rows hold the year in column 0, the
    ''' month in column 1 and day values from column 2. Rows must run month by month with no gaps or
    ''' repeats, because the series arrays are sized from the first and last row only and every row
    ''' adds all of its month's days.
    ''' </summary>
    Public Sub CreateExcelChartFromDailyClimateDataFlexGrid(ByRef MSFlexGridtoChart As MSFlexGridLib.MSFlexGrid, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        Dim StartDate As Date
        Dim EndDate As Date
        Dim I As Short
        Dim J As Short
        Dim K As Short
        Dim CurrentYear As Short
        Dim CurrentMonth As Short
        Dim StartYear As Short
        Dim StartMonth As Short
        Dim EndYear As Short
        Dim EndMonth As Short
        Dim numObservations As Short
        Dim X(,) As Date
        Dim Y(,) As Single
        Dim ExistingExcelApp As Excel.Application
        Dim ChartWSd As Excel.Worksheet
        Dim ChartWSRd As Excel.Worksheet
        Dim ChartWorkbook As Excel.Workbook
        Dim ChartDataCol As Short
        Dim ChartDataCol2 As Short
        Dim ChartDataStartRow As Short
        Dim TempArray(,) As Object
        Dim NDaysInMonth As Short

        ReDim X(0, 0)
        ReDim Y(0, 0)
        ReDim TempArray(0, 0)

        ' On Error Resume Next covers only starting Excel and opening the template; it is turned
        ' off once the workbook is open, so later failures raise an error.
        On Error Resume Next
        ' GetObject with no path attaches to an Excel that is already running; if none is running
        ' it fails and the code falls through to CreateObject.
        ExistingExcelApp = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            'MAKE ANOTHER TRY AT OPENING EXCEL
            ExistingExcelApp = CreateObject("Excel.Application")
            If Not Err.Number = 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. " & "[Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            Err.Clear()
            ' Workbooks.Add with a file path creates a new unsaved workbook based on the template,
            ' so the template file itself is not the one being filled.
            ChartWorkbook = ExistingExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ChartWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ' Quit is called only in this branch because this branch started Excel itself; in
                ' the GetObject branch the running instance is left alone.
                ExistingExcelApp.Quit()
                Exit Sub
            End If
        Else

            ChartWorkbook = ExistingExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ChartWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If
        On Error GoTo 0
        ' Error trapping is now off, so a template lacking any of these three named sheets raises
        ' an error here.
        ChartWSRd = ChartWorkbook.Worksheets("Raw Data")
        ChartWSd = ChartWorkbook.Worksheets("Processed Data")
        Dim ChartChrt As Excel.Chart
        ChartChrt = ChartWorkbook.Charts("Chart")

        ' Processed data starts at row 27, with the title two rows above it (row 25) and the axis
        ' labels one row above it (row 26) in columns 1 and 2.
        ChartDataStartRow = 27
        ChartDataCol = 1
        ChartDataCol2 = 2
        ' The start comes from the first data row and the end from the last grid row; Val takes
        ' the leading number of the cell text.
        StartYear = Val(MSFlexGridtoChart.TextMatrix(1, 0))
        StartMonth = Val(MSFlexGridtoChart.TextMatrix(1, 1))
        EndYear = Val(MSFlexGridtoChart.TextMatrix(MSFlexGridtoChart.Rows - 1, 0))
        EndMonth = Val(MSFlexGridtoChart.TextMatrix(MSFlexGridtoChart.Rows - 1, 1))

        StartDate = DateSerial(StartYear, StartMonth, 1)
        ' When EndMonth is 12, month EndMonth + 1 rolls over to January of the next year, so
        ' EndDate is always the first day after the last month. For 1950-01 through 1950-12,
        ' StartDate is 1 Jan 1950 and EndDate is 1 Jan 1951.
        EndDate = DateSerial(EndYear, EndMonth + 1, 1)

        'number of days (observations)
        numObservations = EndDate.ToOADate() - StartDate.ToOADate()

        ' The OADate difference counts days: 365 in that example, so X and Y get indexes 0 to 364.
        ' numObservations is a Short, so the span must stay under 32768 days, about 89 years. The
        ' arrays are two-dimensional with one column so that Range.Value writes them down a single
        ' column.
        ReDim X(numObservations - 1, 0)
        ReDim Y(numObservations - 1, 0)
        ' One row per grid row, including the header; columns 0 to 33 receive grid columns 0 to
        ' 33.
        ReDim TempArray(MSFlexGridtoChart.Rows - 1, 2 + 31)

        ' The count restarts so it tracks the observations actually written; it later sets the
        ' length of the written ranges.
        numObservations = 0
        'THIS LOOP WRITES THE GRID DATA TO THE ARRAY FOR THE "RAW DATA" WORKSHEET
        For J = 1 To MSFlexGridtoChart.Rows
            ' Grid row 0 is the header and is copied across every grid column, which works only
            ' while the grid has at most 34 columns.
            If J = 1 Then
                For I = 1 To MSFlexGridtoChart.Cols
                    TempArray(J - 1, I - 1) = MSFlexGridtoChart.TextMatrix(J - 1, I - 1)
                Next I
            Else
                TempArray(J - 1, 0) = MSFlexGridtoChart.TextMatrix(J - 1, 0)
                TempArray(J - 1, 1) = MSFlexGridtoChart.TextMatrix(J - 1, 1)
                CurrentYear = Val(MSFlexGridtoChart.TextMatrix(J - 1, 0))
                CurrentMonth = Val(MSFlexGridtoChart.TextMatrix(J - 1, 1))
                'WE ARE ASSUMING THAT ALL DATA PRIOR TO OR AFTER THE "START" AND "END" DATES ARE EMPTY, SO WE WILL LOOP
                'THROUGH ALL DAYS IN THE MONTH AND COPY THEM TO THE CHART ARRAY
                NDaysInMonth = DateSerial(CurrentYear, CurrentMonth + 1, 1).ToOADate() - DateSerial(CurrentYear, CurrentMonth, 1).ToOADate()
                ' NDaysInMonth is the difference between the first days of consecutive months: for
                ' February 1952, 1 Mar minus 1 Feb gives 29, and for February 1953 it gives 28.
                For K = 1 To NDaysInMonth
                    ' Day K sits in grid column K + 1, so day 1 is column 2 and day 31 is column
                    ' 32.
                    I = K + 2
                    TempArray(J - 1, I - 1) = MSFlexGridtoChart.TextMatrix(J - 1, I - 1)
                    numObservations = numObservations + 1
                    ' Dates and values are appended in row order, so the series is in date order
                    ' only if the grid rows are.
                    X(numObservations - 1, 0) = DateSerial(CurrentYear, CurrentMonth, K)
                    Y(numObservations - 1, 0) = Val(MSFlexGridtoChart.TextMatrix(J - 1, I - 1))
                Next K
                ' Columns after the month's last day, up to column 33, go to the raw sheet only
                ' and never into the series. For example, days 29 to 31 of a 28-day February are
                ' left out of the chart data whatever those cells hold.
                I = NDaysInMonth + 2 + 1
                Do While I <= 34
                    TempArray(J - 1, I - 1) = MSFlexGridtoChart.TextMatrix(J - 1, I - 1)
                    I = I + 1
                Loop
            End If
        Next J
        With ChartWSRd
            ' The used range is cleared first so the template's own contents do not remain below a
            ' shorter table.
            ChartWSRd.UsedRange.ClearContents()
            ' The target spans rows 2 to Rows + 1 and 34 columns, exactly the size of TempArray,
            ' so the header lands on row 2 under the title in A1.
            ChartWSRd.Range(ChartWSRd.Cells(2, 1), ChartWSRd.Cells(MSFlexGridtoChart.Rows + 1, 34)).Value = VB6.CopyArray(TempArray)
            .Cells(1, 1).Value = strChartTitle
        End With

        With ChartWSd
            ' This clears 35001 rows, more than the largest possible Short count of 32767, so
            ' nothing the template holds in these columns survives below any series.
            .Range(.Cells(ChartDataStartRow, ChartDataCol), .Cells(ChartDataStartRow + 35000, ChartDataCol)).ClearContents()
            .Range(.Cells(ChartDataStartRow, ChartDataCol), .Cells(ChartDataStartRow - 1 + numObservations, ChartDataCol)).Value = VB6.CopyArray(X)
            .Cells(ChartDataStartRow - 2, ChartDataCol).Value = strChartTitle
            .Cells(ChartDataStartRow - 1, ChartDataCol).Value = strXAxisLabel
            .Cells(ChartDataStartRow - 1, ChartDataCol2).Value = strYAxisLabel
            .Range(.Cells(ChartDataStartRow, ChartDataCol2), .Cells(ChartDataStartRow + 35000, ChartDataCol2)).ClearContents()
            .Range(.Cells(ChartDataStartRow, ChartDataCol2), .Cells(ChartDataStartRow - 1 + numObservations, ChartDataCol2)).Value = VB6.CopyArray(Y)
        End With

        'MAKE EXCEL VISIBLE
        ExistingExcelApp.Visible = True

    End Sub
    ''' <summary>
    ''' Produces the same workbook from a DataGridView, which has no header row: row 0 is the first
    ''' month. Cells are read through Item(column, row).Value and converted implicitly under Option
    ''' Strict Off instead of through Val.
    ''' </summary>
    Public Sub CreateExcelChartFromDailyClimateDataDataGridView(ByRef DataGridViewtoChart As Windows.Forms.DataGridView, ByRef strExcelMonthlyDataTemplateFileName As String, ByRef strXAxisLabel As String, ByRef strYAxisLabel As String, ByRef strChartTitle As String)
        Dim StartDate As Date
        Dim EndDate As Date
        Dim I As Short
        Dim J As Short
        Dim K As Short
        Dim CurrentYear As Short
        Dim CurrentMonth As Short
        Dim StartYear As Short
        Dim StartMonth As Short
        Dim EndYear As Short
        Dim EndMonth As Short
        Dim numObservations As Short
        Dim X(,) As Date
        Dim Y(,) As Single
        Dim ExistingExcelApp As Excel.Application
        Dim ChartWSd As Excel.Worksheet
        Dim ChartWSRd As Excel.Worksheet
        Dim ChartWorkbook As Excel.Workbook
        Dim ChartDataCol As Short
        Dim ChartDataCol2 As Short
        Dim ChartDataStartRow As Short
        Dim TempArray(,) As Object
        Dim NDaysInMonth As Short

        ReDim X(0, 0)
        ReDim Y(0, 0)
        ReDim TempArray(0, 0)

        On Error Resume Next
        ExistingExcelApp = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            'MAKE ANOTHER TRY AT OPENING EXCEL
            ExistingExcelApp = CreateObject("Excel.Application")
            If Not Err.Number = 0 Then
                MyMsgBoxPrompt = "Error: Could not Start Microsoft Excel. Graphing requires a recent version of Microsoft Excel to be installed. " & "[Error on CreateObject when creating the Excel.Application]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
            Err.Clear()
            ChartWorkbook = ExistingExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ChartWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                ExistingExcelApp.Quit()
                Exit Sub
            End If
        Else

            ' Excel was already running in this branch, so on failure the sub exits without
            ' quitting it.
            ChartWorkbook = ExistingExcelApp.Workbooks.Add(My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName)
            If ChartWorkbook Is Nothing Then
                MyMsgBoxPrompt = "Error opening a new workbook based on the template: " & My.Application.Info.DirectoryPath & "\" & strExcelMonthlyDataTemplateFileName & " [" & Err.Number & " " & Err.Description & "]"
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "StateCUI Graph Output (Excel)"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        End If
        On Error GoTo 0
        ChartWSRd = ChartWorkbook.Worksheets("Raw Data")
        ChartWSd = ChartWorkbook.Worksheets("Processed Data")
        Dim ChartChrt As Excel.Chart
        ChartChrt = ChartWorkbook.Charts("Chart")

        ChartDataStartRow = 27
        ChartDataCol = 1
        ChartDataCol2 = 2
        ' The start comes from grid row 0 and the end from the last row, in the same year and
        ' month columns as the FlexGrid version.
        StartYear = DataGridViewtoChart.Item(0, 0).Value
        StartMonth = DataGridViewtoChart.Item(1, 0).Value
        EndYear = DataGridViewtoChart.Item(0, DataGridViewtoChart.Rows.Count - 1).Value
        EndMonth = DataGridViewtoChart.Item(1, DataGridViewtoChart.Rows.Count - 1).Value

        StartDate = DateSerial(StartYear, StartMonth, 1)
        EndDate = DateSerial(EndYear, EndMonth + 1, 1)

        'number of days (observations)
        numObservations = EndDate.ToOADate() - StartDate.ToOADate()

        ReDim X(numObservations - 1, 0)
        ReDim Y(numObservations - 1, 0)
        ' The array gets one row more than the grid, reserved for the header built below.
        ReDim TempArray(DataGridViewtoChart.Rows.Count, 2 + 31)

        numObservations = 0
        ' The header is built here rather than read from the grid: Year, Month and Day1 to Day31
        ' in columns 0 to 32.
        TempArray(0, 0) = "Year"
        TempArray(0, 1) = "Month"
        For I = 1 To 31
            TempArray(0, I + 1) = "Day" & I
        Next I

        For J = 1 To DataGridViewtoChart.Rows.Count
            ' Grid row J - 1 goes to TempArray row J, one below the header.
            TempArray(J, 0) = DataGridViewtoChart.Item(0, J - 1).Value
            TempArray(J, 1) = DataGridViewtoChart.Item(1, J - 1).Value
            CurrentYear = DataGridViewtoChart.Item(0, J - 1).Value
            CurrentMonth = DataGridViewtoChart.Item(1, J - 1).Value
            'WE ARE ASSUMING THAT ALL DATA PRIOR TO OR AFTER THE "START" AND "END" DATES ARE EMPTY, SO WE WILL LOOP
            'THROUGH ALL DAYS IN THE MONTH AND COPY THEM TO THE CHART ARRAY
            NDaysInMonth = DateSerial(CurrentYear, CurrentMonth + 1, 1).ToOADate() - DateSerial(CurrentYear, CurrentMonth, 1).ToOADate()
            For K = 1 To NDaysInMonth
                I = K + 2
                TempArray(J, I - 1) = DataGridViewtoChart.Item(I - 1, J - 1).Value
                numObservations = numObservations + 1
                X(numObservations - 1, 0) = DateSerial(CurrentYear, CurrentMonth, K)
                ' Y is Single, so the cell value is converted on assignment; X receives the
                ' matching calendar date.
                Y(numObservations - 1, 0) = DataGridViewtoChart.Item(I - 1, J - 1).Value
            Next K
            I = NDaysInMonth + 2 + 1
            Do While I <= 34
                ' As in the FlexGrid version, trailing day columns reach the raw sheet but not the
                ' series.
                TempArray(J, I - 1) = DataGridViewtoChart.Item(I - 1, J - 1).Value
                I = I + 1
            Loop
        Next J
        With ChartWSRd
            ChartWSRd.UsedRange.ClearContents()
            ' Rows 2 to Rows.Count + 2 make Rows.Count + 1 rows, matching the header plus one row
            ' per grid row.
            ChartWSRd.Range(ChartWSRd.Cells(2, 1), ChartWSRd.Cells(DataGridViewtoChart.Rows.Count + 2, 34)).Value = VB6.CopyArray(TempArray)
            .Cells(1, 1).Value = strChartTitle
        End With

        With ChartWSd
            .Range(.Cells(ChartDataStartRow, ChartDataCol), .Cells(ChartDataStartRow + 35000, ChartDataCol)).ClearContents()
            ' The written length is numObservations, the number of days actually stored. It equals
            ' the array length only when the rows cover every month between the first and the
            ' last.
            .Range(.Cells(ChartDataStartRow, ChartDataCol), .Cells(ChartDataStartRow - 1 + numObservations, ChartDataCol)).Value = VB6.CopyArray(X)
            .Cells(ChartDataStartRow - 2, ChartDataCol).Value = strChartTitle
            .Cells(ChartDataStartRow - 1, ChartDataCol).Value = strXAxisLabel
            .Cells(ChartDataStartRow - 1, ChartDataCol2).Value = strYAxisLabel
            .Range(.Cells(ChartDataStartRow, ChartDataCol2), .Cells(ChartDataStartRow + 35000, ChartDataCol2)).ClearContents()
            .Range(.Cells(ChartDataStartRow, ChartDataCol2), .Cells(ChartDataStartRow - 1 + numObservations, ChartDataCol2)).Value = VB6.CopyArray(Y)
        End With

        'MAKE EXCEL VISIBLE
        ExistingExcelApp.Visible = True

    End Sub
End Module
