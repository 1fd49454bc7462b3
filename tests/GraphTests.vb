Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Each test feeds the charting code a grid and then reads the series values, dates, titles and
''' names from the chart of the workbook it shows.
''' </summary>
Public Class GraphTests

    ''' <summary>The first workbook of the newest window the spreadsheet stand-in shows, which the test then closes.</summary>
    Private Shared Function ShownWorkbook() As Excel.Workbook
        ' The window shown last belongs to the chart just built. It is closed before its workbook
        ' is returned.
        Dim window As Excel.WorkbookWindow = Application.OpenForms.OfType(Of Excel.WorkbookWindow)().Last()
        window.Close()
        Return window.Workbooks(1)
    End Function

    <Fact>
    Public Sub AMonthlyEditorsGraphPlotsItsGridMonthByMonth()
        ' The monthly editors' grid: the year, its twelve months and their average.
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        grid.Columns.Add("year", "Year")
        For month As Integer = 1 To 12
            grid.Columns.Add("month" & month, MonthName(month, True))
        Next
        grid.Columns.Add("average", "Avg")
        For year As Short = 2001 To 2002
            Dim row As New List(Of Object) From {year}
            For month As Integer = 1 To 12
                ' Each value is year − 2000 + month / 4. January 2001 gives 1 + 0.25 = 1.25 and
                ' December 2002 gives 2 + 3 = 5.0, the first and last values asserted.
                row.Add(CSng(year - 2000 + month / 4))
            Next
            ' The average column is zero and does not show up among the 24 plotted values.
            row.Add(0.0F)
            grid.Rows.Add(row.ToArray())
        Next

        statecui.ExcelCharting.CreateExcelChartFromMonthlyDataGridView(grid, False, "MonthlyClimChart.xlt", "Date", "Temperature (deg F)", "Station 3005")

        Dim chart As Excel.Chart = ShownWorkbook().Charts("Chart")
        Dim values As Object() = chart.SeriesCollection(1).Values
        Dim dates As Object() = chart.SeriesCollection(1).XValues
        Assert.Equal(24, values.Length)
        Assert.Equal(1.25F, values(0))
        Assert.Equal(5.0F, values(23))
        Assert.Equal(#1/1/2001#, dates(0))
        Assert.Equal(#12/1/2002#, dates(23))
        Assert.Equal("Station 3005", chart.ChartTitle.Text)
        Assert.Null(chart.SeriesCollection(2).Values)
    End Sub

    <Fact>
    Public Sub TheTabularReportsGraphPlotsEachColumnUnderItsHeader()
        Using report As New statecui.TabularReportForm
            ' Laid out as the report generator lays it: rows of names, data types, units and source
            ' files, then a row a month.
            With report.TabularReportGrid
                ' Four header rows (names, data types, units, source files) plus three months.
                .Rows = 4 + 3
                .Cols = 3
                .set_TextMatrix(3, 0, "DATE")
                For column As Integer = 1 To 2
                    .set_TextMatrix(0, column, "STR" & column)
                    .set_TextMatrix(1, column, "CU")
                    .set_TextMatrix(2, column, "ACFT")
                    .set_TextMatrix(3, column, "sample.bd1")
                    For month As Integer = 1 To 3
                        ' Dates are written as "year month", so "1990 03" is read as 1 March 1990,
                        ' which is XValues(2) of series 2.
                        .set_TextMatrix(3 + month, 0, "1990 " & Format(month, "00"))
                        ' Each value is column * 10 + month, so STR1 plots 11 to 13 and STR2 plots
                        ' 21 to 23.
                        .set_TextMatrix(3 + month, column, CStr(column * 10 + month))
                    Next
                Next
            End With
            report.Show()
            report.GraphButton.PerformClick()
        End Using

        Dim chart As Excel.Chart = ShownWorkbook().Charts("Graph")
        Assert.Equal(2, chart.SeriesCollection.Count)
        Assert.Equal(New Object() {11.0F, 12.0F, 13.0F}, chart.SeriesCollection(1).Values)
        Assert.Equal(New Object() {21.0F, 22.0F, 23.0F}, chart.SeriesCollection(2).Values)
        Assert.Equal(#3/1/1990#, chart.SeriesCollection(2).XValues(2))
        ' The series name joins the column's name, data type and unit rows with spaces.
        Assert.Equal("STR2 CU ACFT", chart.SeriesCollection(2).Name)
    End Sub
End Class
