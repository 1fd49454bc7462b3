' Part of the stand-in for the spreadsheet program (a host program, see Excel.vb): the window it
' opens when the program sets Application.Visible = True. Each chart of each workbook is drawn
' from its series with ZedGraph, and each worksheet shows its cells in a grid.
Option Strict Off
Option Explicit On

Imports ZedGraph

Namespace Microsoft.Office.Interop.Excel

    ''' <summary>The workbooks of one application: a tab for each chart, then one for each worksheet.</summary>
    Friend Class WorkbookWindow
        Inherits Form

        Private Shared ReadOnly LineColors As Color() = {Color.Navy, Color.Red, Color.ForestGreen, Color.DarkOrange, Color.Purple,
            Color.Teal, Color.Brown, Color.Magenta, Color.Olive, Color.SteelBlue, Color.Black, Color.Goldenrod}

        Friend ReadOnly Workbooks As Workbooks

        Friend Sub New(ByVal application As Application)
            Workbooks = application.Workbooks
            Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
            For i As Integer = 1 To Workbooks.Count
                Dim book As Workbook = Workbooks(i)
                book.BindTemplateCharts()
                For Each graph As Chart In book.Charts.All
                    tabs.TabPages.Add(ChartPage(graph))
                Next
                For Each sheet As Worksheet In book.Worksheets.All
                    tabs.TabPages.Add(SheetPage(sheet))
                Next
                Text = book.Name
            Next
            Controls.Add(tabs)
            Size = New Size(900, 620)
        End Sub

        ''' <summary>
        ''' The chart drawn from the series that hold values, each named by its Name or else
        ''' "Series n". X values that are all dates give a date axis (in years when each is the
        ''' first of January), numbers a numeric axis, anything else the points' places.
        ''' </summary>
        Private Shared Function ChartPage(ByVal graph As Chart) As TabPage
            Dim control As New ZedGraphControl With {.Dock = DockStyle.Fill}
            Dim pane As GraphPane = control.GraphPane
            pane.Title.Text = graph.ChartTitle.Text
            pane.Title.FontSpec.Size = 12
            pane.XAxis.Title.Text = graph.Axes(XlAxisType.xlCategory).AxisTitle.Text
            pane.YAxis.Title.Text = graph.Axes(XlAxisType.xlValue).AxisTitle.Text
            pane.Legend.IsVisible = graph.HasLegend
            pane.Legend.Position = LegendPos.Bottom
            Dim allDates As Boolean = True, allYears As Boolean = True, allNumbers As Boolean = True, plotted As Integer = 0
            For n As Integer = 1 To graph.SeriesCollection.Count
                Dim line As Series = graph.SeriesCollection(n)
                Dim values As Object() = line.Values
                If values Is Nothing OrElse Array.TrueForAll(values, Function(v) NumberOf(v) = PointPairBase.Missing) Then Continue For
                Dim xValues As Object() = line.XValues
                Dim points As New PointPairList
                For i As Integer = 0 To values.Length - 1
                    Dim x As Object = If(xValues IsNot Nothing AndAlso i < xValues.Length, xValues(i), Nothing)
                    allDates = allDates AndAlso TypeOf x Is Date
                    allYears = allYears AndAlso TypeOf x Is Date AndAlso CDate(x).DayOfYear = 1
                    allNumbers = allNumbers AndAlso NumberOf(x) <> PointPairBase.Missing
                    points.Add(NumberOf(x), NumberOf(values(i)))
                Next
                If Not (allDates OrElse allNumbers) Then
                    For i As Integer = 0 To points.Count - 1
                        points(i).X = i + 1
                    Next
                End If
                Dim label As String = CStr(line.Name)
                Dim curve As LineItem = pane.AddCurve(If(label = "", "Series" & n, label), points, LineColors(plotted Mod LineColors.Length),
                                                      If(points.Count <= 60, SymbolType.Circle, SymbolType.None))
                curve.Label.IsVisible = line.InLegend
                plotted += 1
            Next
            If plotted > 0 AndAlso allDates Then
                pane.XAxis.Type = AxisType.Date
                If allYears Then pane.XAxis.Scale.Format = "yyyy"
            End If
            control.AxisChange()
            Dim page As New TabPage(graph.Name)
            page.Controls.Add(control)
            Return page
        End Function

        ''' <summary>A value as a number to plot: a date as its day number, a text or an empty cell as none.</summary>
        Private Shared Function NumberOf(ByVal value As Object) As Double
            If TypeOf value Is Date Then Return New XDate(CDate(value)).XLDate
            If value Is Nothing OrElse TypeOf value Is String OrElse TypeOf value Is Boolean OrElse Not TypeOf value Is IConvertible Then Return PointPairBase.Missing
            Return Convert.ToDouble(value)
        End Function

        ''' <summary>The worksheet's cells from A1 to the end of those used, rows numbered and columns lettered as on a sheet.</summary>
        Private Shared Function SheetPage(ByVal sheet As Worksheet) As TabPage
            Dim used As Range = sheet.UsedRange
            Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .VirtualMode = True, .ReadOnly = True,
                .AllowUserToAddRows = False, .RowHeadersWidth = 56}
            For c As Integer = 1 To used.LastColumn
                Dim letters As String = ""
                Dim rest As Integer = c
                Do While rest > 0
                    letters = Chr(Asc("A") + (rest - 1) Mod 26) & letters
                    rest = (rest - 1) \ 26
                Loop
                grid.Columns.Add(letters, letters)
            Next
            grid.RowCount = used.LastRow
            AddHandler grid.CellValueNeeded, Sub(sender As Object, e As DataGridViewCellValueEventArgs) e.Value = sheet.GetValue(e.RowIndex + 1, e.ColumnIndex + 1)
            AddHandler grid.RowPostPaint, Sub(sender As Object, e As DataGridViewRowPostPaintEventArgs) e.Graphics.DrawString(CStr(e.RowIndex + 1), grid.Font, Brushes.Black, e.RowBounds.Left + 4, e.RowBounds.Top + 4)
            Dim page As New TabPage(sheet.Name)
            page.Controls.Add(grid)
            Return page
        End Function

    End Class

End Namespace
