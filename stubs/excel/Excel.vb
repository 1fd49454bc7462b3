' Stands in for Microsoft Excel as the program drives it (Microsoft.Office.Interop.Excel: the
' application reached by CreateObject("Excel.Application"), its workbooks, sheets, cells, ranges
' and charts), a host program which is not to be had here. Workbooks, sheets, cells and charts are
' held in memory; Visible = True opens a window that draws each chart from its series (with
' ZedGraph, in WorkbookWindow.vb) and shows each worksheet's cells. The chart templates (*.xlt) do
' not exist, so a workbook's worksheets and charts are made the first time they are asked for by
' name, and a new chart holds empty series as a template would. Only the members the program uses.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlAxisType
        xlCategory = 1
        xlValue = 2
    End Enum

    Public Enum XlAxisGroup
        xlPrimary = 1
    End Enum

    ''' <summary>Excel itself: its open workbooks and whether it shows.</summary>
    Public Class Application

        Private ReadOnly mWorkbooks As Workbooks
        Private mWindow As WorkbookWindow

        Public Sub New()
            mWorkbooks = New Workbooks()
        End Sub

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        ''' <summary>Whether the window of the workbooks shows; showing it draws them as they are now.</summary>
        Public Property Visible() As Boolean
            Get
                Return mWindow IsNot Nothing AndAlso Not mWindow.IsDisposed AndAlso mWindow.Visible
            End Get
            Set(ByVal value As Boolean)
                If mWindow IsNot Nothing AndAlso Not mWindow.IsDisposed Then mWindow.Close()
                mWindow = Nothing
                If value Then
                    mWindow = New WorkbookWindow(Me)
                    mWindow.Show()
                End If
            End Set
        End Property

        ''' <summary>Ends Excel: its window closes.</summary>
        Public Sub Quit()
            Visible = False
        End Sub

        ''' <summary>The name of the user, as the system knows it.</summary>
        Public ReadOnly Property UserName() As String
            Get
                Return Environment.UserName
            End Get
        End Property

    End Class

    ''' <summary>The class CreateObject("Excel.Application") creates.</summary>
    <ProgId("Excel.Application")>
    Public Class ApplicationClass
        Inherits Application
    End Class

    ''' <summary>Excel's global object: the application.</summary>
    Public Class [Global]

        Private mApplication As Application

        Public ReadOnly Property Application() As Application
            Get
                If mApplication Is Nothing Then mApplication = New ApplicationClass
                Return mApplication
            End Get
        End Property

    End Class

    Public Class GlobalClass
        Inherits [Global]
    End Class

    ''' <summary>The open workbooks.</summary>
    Public Class Workbooks

        Private ReadOnly mItems As New List(Of Workbook)

        ''' <summary>
        ''' Opens a new workbook from Template. The templates are not here, so the workbook starts
        ''' empty and makes its sheets and charts when they are first asked for.
        ''' </summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim book As New Workbook(If(Template Is Nothing, "", CStr(Template)))
            mItems.Add(book)
            Return book
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Workbook
            Get
                Return mItems(Index - 1)
            End Get
        End Property

    End Class

    ''' <summary>A workbook: its worksheets and its chart sheets.</summary>
    Public Class Workbook

        Private ReadOnly mTemplate As String
        Private ReadOnly mWorksheets As New Sheets(Function(name As String) New Worksheet(name))
        Private ReadOnly mCharts As New Sheets(Function(name As String) New Chart(name))

        Friend Sub New(ByVal template As String)
            mTemplate = template.Substring(template.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Sub

        ''' <summary>The name of the template it was made from, without its extension ("Book" without one).</summary>
        Public ReadOnly Property Name() As String
            Get
                Return If(mTemplate = "", "Book", IO.Path.GetFileNameWithoutExtension(mTemplate))
            End Get
        End Property

        ''' <summary>
        ''' Binds what the template's chart took from its sheet and the program leaves unset: a series
        ''' the program leaves unnamed is named by the header cells the program writes above its
        ''' values (series n one column after series n - 1; in the time series report, the rows of
        ''' the name, the data type and the units, not that of the source file). The daily climate
        ''' template's chart, which the program never binds, plots its "Processed Data" sheet: the
        ''' dates in column 1 against the values in column 2 from row 27 on, under the title in row
        ''' 25 and the axis titles in row 26.
        ''' </summary>
        Friend Sub BindTemplateCharts()
            Dim chartName As String = "Chart", sheetName As String = "Data"
            Dim firstRow As Integer = 2, lastRow As Integer = 2, firstColumn As Integer = 2
            Select Case mTemplate.ToLowerInvariant()
                Case "monthlyclimchart.xlt", "monthlydiversionchart.xlt", "dailycropcoefficientchart.xlt", "pmcropcoefficientchart.xlt"
                Case "annualcropacreagechart.xlt"
                    chartName = "CropDistChart"
                    firstColumn = 3
                Case "statecumonthlytimeserieschart.xlt"
                    chartName = "Graph"
                    lastRow = 4
                Case "dailyclimatedatachart.xlt"
                    sheetName = "Processed Data"
                    firstRow = 26
                    lastRow = 26
                Case Else
                    Return
            End Select
            Dim data As Worksheet = CType(mWorksheets.Item(sheetName), Worksheet)
            Dim graph As Chart = CType(mCharts.Item(chartName), Chart)
            If sheetName = "Processed Data" Then
                Dim last As Integer = Math.Max(data.UsedRange.LastRow, 27)
                graph.SeriesCollection(1).XValues = data.Range(data.Cells(27, 1), data.Cells(last, 1))
                graph.SeriesCollection(1).Values = data.Range(data.Cells(27, 2), data.Cells(last, 2))
                graph.ChartTitle.Text = CStr(data.Cells(25, 1).Value)
                graph.Axes(XlAxisType.xlCategory).AxisTitle.Text = CStr(data.Cells(26, 1).Value)
                graph.Axes(XlAxisType.xlValue).AxisTitle.Text = CStr(data.Cells(26, 2).Value)
            End If
            For n As Integer = 1 To graph.SeriesCollection.Count
                Dim line As Series = graph.SeriesCollection(n)
                If line.Values Is Nothing OrElse CStr(line.Name) <> "" Then Continue For
                Dim header As New List(Of String)
                For r As Integer = firstRow To lastRow
                    Dim text As String = Trim(CStr(data.GetValue(r, firstColumn + n - 1)))
                    If text <> "" Then header.Add(text)
                Next
                line.Name = String.Join(" ", header)
            Next
        End Sub

        Public ReadOnly Property Worksheets() As Sheets
            Get
                Return mWorksheets
            End Get
        End Property

        Public ReadOnly Property Charts() As Sheets
            Get
                Return mCharts
            End Get
        End Property

    End Class

    ''' <summary>
    ''' The worksheets or the chart sheets of a workbook, by name. A name not yet in the workbook
    ''' makes a new sheet of that name.
    ''' </summary>
    Public Class Sheets

        Private ReadOnly mMake As Func(Of String, Object)
        Private ReadOnly mItems As New List(Of Object)
        Private ReadOnly mNames As New List(Of String)

        Friend Sub New(ByVal make As Func(Of String, Object))
            mMake = make
        End Sub

        ''' <summary>The sheets, in the order they were made.</summary>
        Friend ReadOnly Property All() As List(Of Object)
            Get
                Return mItems
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Dim name As String = CStr(Index)
                For i As Integer = 0 To mNames.Count - 1
                    If String.Equals(mNames(i), name, StringComparison.OrdinalIgnoreCase) Then Return mItems(i)
                Next
                Dim sheet As Object = mMake(name)
                mItems.Add(sheet)
                mNames.Add(name)
                Return sheet
            End Get
        End Property

    End Class

    ''' <summary>A worksheet: a sparse table of cell values, rows and columns from 1.</summary>
    Public Class Worksheet

        Private Const MaxRows As Integer = 1048576
        Private Const MaxColumns As Integer = 16384

        Private ReadOnly mName As String
        Private ReadOnly mValues As New Dictionary(Of Long, Object)

        Friend Sub New(ByVal name As String)
            mName = name
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        ''' <summary>All the cells; Cells(row, column) is one of them.</summary>
        Public ReadOnly Property Cells() As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxColumns)
            End Get
        End Property

        ''' <summary>The block of cells from the corner Cell1 to the corner Cell2 (both ranges).</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim first As Range = CType(Cell1, Range)
                Dim last As Range = If(Cell2 Is Nothing, first, CType(Cell2, Range))
                Return New Range(Me, Math.Min(first.FirstRow, last.FirstRow), Math.Min(first.FirstColumn, last.FirstColumn),
                                 Math.Max(first.LastRow, last.LastRow), Math.Max(first.LastColumn, last.LastColumn))
            End Get
        End Property

        ''' <summary>The smallest block holding every cell with a value (the first cell when none has).</summary>
        Public ReadOnly Property UsedRange() As Range
            Get
                If mValues.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Dim top As Integer = Integer.MaxValue, left As Integer = Integer.MaxValue, bottom As Integer = 0, right As Integer = 0
                For Each key As Long In mValues.Keys
                    Dim r As Integer = CInt(key \ (MaxColumns + 1))
                    Dim c As Integer = CInt(key Mod (MaxColumns + 1))
                    top = Math.Min(top, r)
                    left = Math.Min(left, c)
                    bottom = Math.Max(bottom, r)
                    right = Math.Max(right, c)
                Next
                Return New Range(Me, top, left, bottom, right)
            End Get
        End Property

        Public Sub Activate()
        End Sub

        Private Shared Function KeyOf(ByVal row As Integer, ByVal column As Integer) As Long
            Return CLng(row) * (MaxColumns + 1) + column
        End Function

        Friend Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
            Dim value As Object = Nothing
            mValues.TryGetValue(KeyOf(row, column), value)
            Return value
        End Function

        ''' <summary>Stores a value; Nothing or an empty string empties the cell.</summary>
        Friend Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
            If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                mValues.Remove(KeyOf(row, column))
            Else
                mValues(KeyOf(row, column)) = value
            End If
        End Sub

        ''' <summary>Empties every cell in the block.</summary>
        Friend Sub Clear(ByVal top As Integer, ByVal left As Integer, ByVal bottom As Integer, ByVal right As Integer)
            Dim inside As New List(Of Long)
            For Each key As Long In mValues.Keys
                Dim r As Integer = CInt(key \ (MaxColumns + 1))
                Dim c As Integer = CInt(key Mod (MaxColumns + 1))
                If r >= top AndAlso r <= bottom AndAlso c >= left AndAlso c <= right Then inside.Add(key)
            Next
            For Each key As Long In inside
                mValues.Remove(key)
            Next
        End Sub

    End Class

    ''' <summary>A block of cells of one worksheet.</summary>
    Public Class Range

        Private ReadOnly mSheet As Worksheet
        Private ReadOnly mTop As Integer
        Private ReadOnly mLeft As Integer
        Private ReadOnly mBottom As Integer
        Private ReadOnly mRight As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal top As Integer, ByVal left As Integer, ByVal bottom As Integer, ByVal right As Integer)
            mSheet = sheet
            mTop = top
            mLeft = left
            mBottom = bottom
            mRight = right
        End Sub

        Friend ReadOnly Property FirstRow() As Integer
            Get
                Return mTop
            End Get
        End Property

        Friend ReadOnly Property FirstColumn() As Integer
            Get
                Return mLeft
            End Get
        End Property

        Friend ReadOnly Property LastRow() As Integer
            Get
                Return mBottom
            End Get
        End Property

        Friend ReadOnly Property LastColumn() As Integer
            Get
                Return mRight
            End Get
        End Property

        ''' <summary>The cell RowIndex, ColumnIndex counted from 1 within this block.</summary>
        Default Public ReadOnly Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Range
            Get
                Dim r As Integer = mTop + CInt(RowIndex) - 1
                Dim c As Integer = mLeft + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1
                Return New Range(mSheet, r, c, r, c)
            End Get
        End Property

        ''' <summary>
        ''' One cell: its value. A block: a two-dimensional array of the values, from 1 in both
        ''' directions. Setting a two-dimensional array writes it from its first element into the
        ''' block's top left cell, as far as both reach; a one-dimensional array is written into
        ''' each row; any other value is written into every cell.
        ''' </summary>
        Public Property Value() As Object
            Get
                If mTop = mBottom AndAlso mLeft = mRight Then Return mSheet.GetValue(mTop, mLeft)
                Dim values As Array = Array.CreateInstance(GetType(Object), New Integer() {mBottom - mTop + 1, mRight - mLeft + 1}, New Integer() {1, 1})
                For r As Integer = mTop To mBottom
                    For c As Integer = mLeft To mRight
                        values.SetValue(mSheet.GetValue(r, c), r - mTop + 1, c - mLeft + 1)
                    Next
                Next
                Return values
            End Get
            Set(ByVal value As Object)
                Dim source As Array = TryCast(value, Array)
                If source IsNot Nothing AndAlso source.Rank = 2 Then
                    Dim rows As Integer = Math.Min(mBottom - mTop + 1, source.GetLength(0))
                    Dim columns As Integer = Math.Min(mRight - mLeft + 1, source.GetLength(1))
                    For i As Integer = 0 To rows - 1
                        For j As Integer = 0 To columns - 1
                            mSheet.SetValue(mTop + i, mLeft + j, source.GetValue(source.GetLowerBound(0) + i, source.GetLowerBound(1) + j))
                        Next
                    Next
                Else
                    For r As Integer = mTop To mBottom
                        For c As Integer = mLeft To mRight
                            mSheet.SetValue(r, c, value)
                        Next
                    Next
                End If
            End Set
        End Property

        Public Sub ClearContents()
            mSheet.Clear(mTop, mLeft, mBottom, mRight)
        End Sub

    End Class

    ''' <summary>
    ''' A chart sheet: title, axis titles, legend and series. A new chart holds empty series, as
    ''' the templates did, and a legend, as a new chart does; only series given values are plotted.
    ''' </summary>
    Public Class Chart

        Private Const TemplateSeries As Integer = 50

        Private ReadOnly mName As String
        Private ReadOnly mTitle As New ChartTitle
        Private ReadOnly mLegend As Legend
        Private ReadOnly mSeries As SeriesCollection
        Private ReadOnly mAxes As New Dictionary(Of Integer, Axis)
        Private mHasLegend As Boolean = True

        Friend Sub New(ByVal name As String)
            mName = name
            mSeries = New SeriesCollection(TemplateSeries)
            mLegend = New Legend(mSeries)
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property ChartTitle() As ChartTitle
            Get
                Return mTitle
            End Get
        End Property

        Public Property HasLegend() As Boolean
            Get
                Return mHasLegend
            End Get
            Set(ByVal value As Boolean)
                mHasLegend = value
            End Set
        End Property

        Public ReadOnly Property Legend() As Legend
            Get
                Return mLegend
            End Get
        End Property

        ''' <summary>The series; SeriesCollection(i) is series i from 1.</summary>
        Public ReadOnly Property SeriesCollection() As SeriesCollection
            Get
                Return mSeries
            End Get
        End Property

        ''' <summary>The category (x) or value (y) axis of the primary or secondary group.</summary>
        Public Function Axes(ByVal Type As Object, Optional ByVal AxisGroup As Object = Nothing) As Axis
            Dim key As Integer = CInt(Type) * 10 + If(AxisGroup Is Nothing, CInt(XlAxisGroup.xlPrimary), CInt(AxisGroup))
            Dim result As Axis = Nothing
            If Not mAxes.TryGetValue(key, result) Then
                result = New Axis
                mAxes.Add(key, result)
            End If
            Return result
        End Function

        Public Sub Activate()
        End Sub

        Public Sub Refresh()
        End Sub

    End Class

    Public Class ChartTitle

        Private mText As String = ""

        Public Property Text() As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
            End Set
        End Property

    End Class

    Public Class Axis

        Private ReadOnly mTitle As New AxisTitle

        Public ReadOnly Property AxisTitle() As AxisTitle
            Get
                Return mTitle
            End Get
        End Property

    End Class

    Public Class AxisTitle

        Private mText As String = ""

        Public Property Text() As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
            End Set
        End Property

    End Class

    ''' <summary>The legend: one entry per series, in order.</summary>
    Public Class Legend

        Private ReadOnly mSeries As SeriesCollection

        Friend Sub New(ByVal series As SeriesCollection)
            mSeries = series
        End Sub

        ''' <summary>The entry of series Index, counted from 1; there is none past the last series.</summary>
        Public Function LegendEntries(ByVal Index As Integer) As LegendEntry
            Return New LegendEntry(mSeries.Existing(Index))
        End Function

    End Class

    Public Class LegendEntry

        Private ReadOnly mSeries As Series

        Friend Sub New(ByVal series As Series)
            mSeries = series
        End Sub

        ''' <summary>Takes the series out of the legend; the series stays on the chart.</summary>
        Public Sub Delete()
            mSeries.InLegend = False
        End Sub

    End Class

    ''' <summary>The series of a chart, counted from 1.</summary>
    Public Class SeriesCollection

        Private ReadOnly mItems As New List(Of Series)

        Friend Sub New(ByVal emptySeries As Integer)
            For i As Integer = 1 To emptySeries
                mItems.Add(New Series(Me))
            Next
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        ''' <summary>Series Index; series up to Index are added when there are fewer.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Series
            Get
                If Index < 1 Then Throw New ArgumentOutOfRangeException("Index")
                Do While mItems.Count < Index
                    mItems.Add(New Series(Me))
                Loop
                Return mItems(Index - 1)
            End Get
        End Property

        ''' <summary>
        ''' A series plotting the values of Source: the first series that has no values yet, or else
        ''' a new one at the end.
        ''' </summary>
        Public Function Add(Optional ByVal Source As Object = Nothing) As Series
            Dim result As Series = mItems.Find(Function(s As Series) s.Values Is Nothing)
            If result Is Nothing Then
                result = New Series(Me)
                mItems.Add(result)
            End If
            If Source IsNot Nothing Then result.Values = Source
            Return result
        End Function

        ''' <summary>Series Index of those there are.</summary>
        Friend Function Existing(ByVal Index As Integer) As Series
            If Index < 1 OrElse Index > mItems.Count Then Throw New ArgumentOutOfRangeException("Index")
            Return mItems(Index - 1)
        End Function

        Friend Sub Remove(ByVal series As Series)
            mItems.Remove(series)
        End Sub

    End Class

    ''' <summary>
    ''' One line of a chart: x values, y values and a name. Values given as a range are read from
    ''' its cells when given; arrays are read in order, row by row.
    ''' </summary>
    Public Class Series

        Private ReadOnly mOwner As SeriesCollection
        Private mXValues As Object()
        Private mValues As Object()
        Private mName As String = ""
        Private mInLegend As Boolean = True

        Friend Sub New(ByVal owner As SeriesCollection)
            mOwner = owner
        End Sub

        Public Property XValues() As Object
            Get
                Return mXValues
            End Get
            Set(ByVal value As Object)
                mXValues = ValuesOf(value)
            End Set
        End Property

        Public Property Values() As Object
            Get
                Return mValues
            End Get
            Set(ByVal value As Object)
                mValues = ValuesOf(value)
            End Set
        End Property

        ''' <summary>The series' name; given a range, the text of its first cell.</summary>
        Public Property Name() As Object
            Get
                Return mName
            End Get
            Set(ByVal value As Object)
                Dim cells As Range = TryCast(value, Range)
                If cells IsNot Nothing Then value = cells.Item(1, 1).Value
                mName = If(value Is Nothing, "", CStr(value))
            End Set
        End Property

        ''' <summary>Whether the legend lists this series.</summary>
        Friend Property InLegend() As Boolean
            Get
                Return mInLegend
            End Get
            Set(ByVal value As Boolean)
                mInLegend = value
            End Set
        End Property

        ''' <summary>Takes the series off the chart; the series after it move up one.</summary>
        Public Sub Delete()
            mOwner.Remove(Me)
        End Sub

        Private Shared Function ValuesOf(ByVal value As Object) As Object()
            If value Is Nothing Then Return Nothing
            Dim cells As Range = TryCast(value, Range)
            If cells IsNot Nothing Then value = cells.Value
            Dim source As Array = TryCast(value, Array)
            Dim result As New List(Of Object)
            If source Is Nothing Then
                result.Add(value)
            Else
                For Each element As Object In source
                    result.Add(element)
                Next
            End If
            Return result.ToArray()
        End Function

    End Class

End Namespace

Namespace Microsoft.Office.Core

    ''' <summary>The chart axis types, as the program names them here too.</summary>
    Public Enum XlAxisType
        xlCategory = 1
        xlValue = 2
    End Enum

    Public Enum MsoTriState
        msoFalse = 0
        msoTrue = -1
    End Enum

End Namespace
