' Stands in for AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, the .NET wrapper of the hierarchical
' FlexGrid ActiveX control, with its AlignmentSettings (MSHierarchicalFlexGridLib), and for the
' plain FlexGrid's MSFlexGridLib.MSFlexGrid and AxMSFlexGridLib.AxMSFlexGrid, none of which are to
' be had here (and Mono's AxHost cannot host a control). A user control around a read-only
' DataGridView: the grid keeps its cells' text and formats itself and shows them through the
' DataGridView's virtual mode. Only the members the program calls.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace MSHierarchicalFlexGridLib

    ''' <summary>Cell alignments: 3 times the horizontal (left, centre, right) plus the vertical (top, centre, bottom); 9 is text left, numbers right.</summary>
    Public Enum AlignmentSettings
        flexAlignLeftCenter = 1
        flexAlignCenterCenter = 4
        flexAlignGeneral = 9
    End Enum

End Namespace

Namespace AxMSHierarchicalFlexGridLib

    ''' <summary>
    ''' A grid of text cells addressed by row and column from 0. The first FixedRows rows and
    ''' FixedCols columns are headings (grey, kept in view). Row and Col are the current cell, on
    ''' which the Cell* properties act; a click makes the clicked cell current and raises ClickEvent.
    ''' Widths and cell positions are in twips.
    ''' </summary>
    Public Class AxMSHFlexGrid
        Inherits UserControl
        Implements ISupportInitialize

        Private Const GeneralAlignment As Integer = 9

        ''' <summary>The text and format of one cell; Nothing in the table is an empty, plain cell.</summary>
        Private Class Cell
            Public Text As String = ""
            Public Bold As Boolean
            Public Alignment As Integer = -1
            Public BackColor As Drawing.Color = Drawing.Color.Empty
            Public ForeColor As Drawing.Color = Drawing.Color.Empty
        End Class

        Private ReadOnly mGrid As New DataGridView
        Private ReadOnly mCells As New List(Of List(Of Cell))
        Private ReadOnly mColWidths As New List(Of Integer)
        Private ReadOnly mColAlignments As New List(Of Integer)
        Private mCols As Integer
        Private mFixedRows As Integer
        Private mFixedCols As Integer
        Private mFrozenRows As Integer
        Private mRow As Integer
        Private mCol As Integer
        Private mRowSel As Integer
        Private mColSel As Integer
        Private mBoldFont As Drawing.Font
        Private mOcxState As AxHost.State
        Private mDataSource As Object

        ''' <summary>Raised when the user clicks a cell, after Row and Col are set to it.</summary>
        Public Event ClickEvent As EventHandler

        Public Sub New()
            With mGrid
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .MultiSelect = False
            End With
            AddHandler mGrid.CellValueNeeded, AddressOf Grid_CellValueNeeded
            AddHandler mGrid.CellFormatting, AddressOf Grid_CellFormatting
            AddHandler mGrid.CellClick, AddressOf Grid_CellClick
            Controls.Add(mGrid)
            ' A new FlexGrid has two rows and two columns, the first of each fixed.
            Cols = 2
            Rows = 2
            FixedRows = 1
            FixedCols = 1
        End Sub

        ''' <summary>The saved state of the ActiveX control; kept, not read.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState() As AxHost.State
            Get
                Return mOcxState
            End Get
            Set(ByVal value As AxHost.State)
                mOcxState = value
            End Set
        End Property

        ''' <summary>A bound data source; the program sets none.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property DataSource() As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
            End Set
        End Property

        ''' <summary>The number of rows; rows kept keep their cells.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Rows() As Integer
            Get
                Return mCells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Rows")
                Do While mCells.Count > value
                    mCells.RemoveAt(mCells.Count - 1)
                Loop
                Do While mCells.Count < value
                    mCells.Add(NewRow())
                Loop
                ShowShape()
            End Set
        End Property

        ''' <summary>The number of columns; columns kept keep their cells, width and alignment.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Cols() As Integer
            Get
                Return mCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Cols")
                mCols = value
                For Each cellRow As List(Of Cell) In mCells
                    FitRow(cellRow)
                Next
                Do While mColWidths.Count > value
                    mColWidths.RemoveAt(mColWidths.Count - 1)
                    mColAlignments.RemoveAt(mColAlignments.Count - 1)
                Loop
                Do While mColWidths.Count < value
                    mColWidths.Add(-1)
                    mColAlignments.Add(GeneralAlignment)
                Loop
                ShowShape()
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property FixedRows() As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal value As Integer)
                mFixedRows = value
                ShowShape()
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property FixedCols() As Integer
            Get
                Return mFixedCols
            End Get
            Set(ByVal value As Integer)
                mFixedCols = value
                ShowShape()
            End Set
        End Property

        ''' <summary>The current row; setting it also ends the selection there.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Row() As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= mCells.Count Then Throw New ArgumentOutOfRangeException("Row", value, "Row is outside the grid.")
                mRow = value
                mRowSel = value
            End Set
        End Property

        ''' <summary>The current column; setting it also ends the selection there.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Col() As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= mCols Then Throw New ArgumentOutOfRangeException("Col", value, "Col is outside the grid.")
                mCol = value
                mColSel = value
            End Set
        End Property

        ''' <summary>The row at the other end of the selection from Row.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property RowSel() As Integer
            Get
                Return mRowSel
            End Get
            Set(ByVal value As Integer)
                mRowSel = value
            End Set
        End Property

        ''' <summary>The column at the other end of the selection from Col.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property ColSel() As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal value As Integer)
                mColSel = value
            End Set
        End Property

        ''' <summary>The text of cell (Row, Col).</summary>
        Public Function TextMatrix(ByVal Row As Integer, ByVal Col As Integer) As String
            Return get_TextMatrix(Row, Col)
        End Function

        Public Function get_TextMatrix(ByVal Row As Integer, ByVal Col As Integer) As String
            CheckCell(Row, Col)
            Dim c As Cell = mCells(Row)(Col)
            If c Is Nothing Then Return ""
            Return c.Text
        End Function

        Public Sub set_TextMatrix(ByVal Row As Integer, ByVal Col As Integer, ByVal value As String)
            CheckCell(Row, Col)
            If value Is Nothing Then value = ""
            CellAt(Row, Col).Text = value
            Repaint()
        End Sub

        ''' <summary>Empties every cell, text and format; the rows, columns and column settings stay.</summary>
        Public Sub Clear()
            For Each cellRow As List(Of Cell) In mCells
                For i As Integer = 0 To cellRow.Count - 1
                    cellRow(i) = Nothing
                Next
            Next
            mGrid.Invalidate()
        End Sub

        ''' <summary>Takes row Index out; the rows below move up.</summary>
        Public Sub RemoveItem(ByVal Index As Integer)
            If Index < 0 OrElse Index >= mCells.Count Then Throw New ArgumentOutOfRangeException("Index")
            mCells.RemoveAt(Index)
            ShowShape()
            mGrid.Invalidate()
        End Sub

        ''' <summary>Sets the width of column Index, in twips.</summary>
        Public Sub set_ColWidth(ByVal Index As Integer, ByVal value As Integer)
            If Index < 0 OrElse Index >= mCols Then Throw New ArgumentOutOfRangeException("Index")
            mColWidths(Index) = value
            ShowWidth(Index)
        End Sub

        ''' <summary>Sets the width of column Index of band BandNumber, in twips; the grid has one band.</summary>
        Public Sub set_ColWidth(ByVal Index As Integer, ByVal BandNumber As Integer, ByVal value As Integer)
            set_ColWidth(Index, value)
        End Sub

        ''' <summary>Sets the alignment of column Index (see AlignmentSettings).</summary>
        Public Sub set_ColAlignment(ByVal Index As Integer, ByVal value As Integer)
            If Index < 0 OrElse Index >= mCols Then Throw New ArgumentOutOfRangeException("Index")
            mColAlignments(Index) = value
            mGrid.Invalidate()
        End Sub

        ''' <summary>Bold text in the current cell.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellFontBold() As Boolean
            Get
                Dim c As Cell = mCells(mRow)(mCol)
                Return c IsNot Nothing AndAlso c.Bold
            End Get
            Set(ByVal value As Boolean)
                CellAt(mRow, mCol).Bold = value
                Repaint()
            End Set
        End Property

        ''' <summary>The alignment of the current cell (see AlignmentSettings); unset, the column's.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellAlignment() As Short
            Get
                Return CShort(AlignmentOf(mRow, mCol))
            End Get
            Set(ByVal value As Short)
                CellAt(mRow, mCol).Alignment = value
                Repaint()
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellBackColor() As Drawing.Color
            Get
                Dim c As Cell = mCells(mRow)(mCol)
                If c IsNot Nothing AndAlso Not c.BackColor.IsEmpty Then Return c.BackColor
                Return FixedOrPlainBackColor(mRow, mCol)
            End Get
            Set(ByVal value As Drawing.Color)
                CellAt(mRow, mCol).BackColor = value
                Repaint()
            End Set
        End Property

        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property CellForeColor() As Drawing.Color
            Get
                Dim c As Cell = mCells(mRow)(mCol)
                If c IsNot Nothing AndAlso Not c.ForeColor.IsEmpty Then Return c.ForeColor
                Return Drawing.SystemColors.WindowText
            End Get
            Set(ByVal value As Drawing.Color)
                CellAt(mRow, mCol).ForeColor = value
                Repaint()
            End Set
        End Property

        ''' <summary>The width of the current cell, in twips.</summary>
        <Browsable(False)>
        Public ReadOnly Property CellWidth() As Single
            Get
                Return CSng(Global.Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(mGrid.Columns(mCol).Width))
            End Get
        End Property

        ''' <summary>The top of the current cell, in twips from the top of the grid.</summary>
        <Browsable(False)>
        Public ReadOnly Property CellTop() As Single
            Get
                Return CSng(Global.Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(mGrid.Top + CurrentCellRectangle().Top))
            End Get
        End Property

        ''' <summary>The left edge of the current cell, in twips from the left of the grid.</summary>
        <Browsable(False)>
        Public ReadOnly Property CellLeft() As Single
            Get
                Return CSng(Global.Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsX(mGrid.Left + CurrentCellRectangle().Left))
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Function NewRow() As List(Of Cell)
            Dim cellRow As New List(Of Cell)(mCols)
            FitRow(cellRow)
            Return cellRow
        End Function

        Private Sub FitRow(ByVal cellRow As List(Of Cell))
            If cellRow.Count > mCols Then cellRow.RemoveRange(mCols, cellRow.Count - mCols)
            Do While cellRow.Count < mCols
                cellRow.Add(Nothing)
            Loop
        End Sub

        Private Sub CheckCell(ByVal r As Integer, ByVal c As Integer)
            If r < 0 OrElse r >= mCells.Count Then Throw New ArgumentOutOfRangeException("Row", r, "Row is outside the grid.")
            If c < 0 OrElse c >= mCols Then Throw New ArgumentOutOfRangeException("Col", c, "Col is outside the grid.")
        End Sub

        Private Function CellAt(ByVal r As Integer, ByVal c As Integer) As Cell
            Dim cell As Cell = mCells(r)(c)
            If cell Is Nothing Then
                cell = New Cell
                mCells(r)(c) = cell
            End If
            Return cell
        End Function

        Private Function AlignmentOf(ByVal r As Integer, ByVal c As Integer) As Integer
            Dim cell As Cell = mCells(r)(c)
            If cell IsNot Nothing AndAlso cell.Alignment >= 0 Then Return cell.Alignment
            Return mColAlignments(c)
        End Function

        Private Function FixedOrPlainBackColor(ByVal r As Integer, ByVal c As Integer) As Drawing.Color
            If r < mFixedRows OrElse c < mFixedCols Then Return Drawing.SystemColors.Control
            Return Drawing.SystemColors.Window
        End Function

        Private Function CurrentCellRectangle() As Drawing.Rectangle
            Return mGrid.GetCellDisplayRectangle(mCol, mRow, False)
        End Function

        ''' <summary>Makes the DataGridView's rows, columns, widths and fixed part match the grid.</summary>
        Private Sub ShowShape()
            ' A DataGridView holds no rows without columns.
            If mCols = 0 Then mGrid.RowCount = 0
            If mGrid.ColumnCount <> mCols Then mGrid.ColumnCount = mCols
            If mCols > 0 AndAlso mGrid.RowCount <> mCells.Count Then mGrid.RowCount = mCells.Count
            For c As Integer = 0 To mCols - 1
                mGrid.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
                mGrid.Columns(c).Frozen = c < mFixedCols AndAlso c < mCols - 1
                ShowWidth(c)
            Next
            ' Rows frozen before are thawed where they are no longer fixed.
            Dim frozen As Integer = Math.Max(0, Math.Min(mFixedRows, mGrid.RowCount - 1))
            For r As Integer = 0 To Math.Min(Math.Max(frozen, mFrozenRows), mGrid.RowCount) - 1
                mGrid.Rows(r).Frozen = r < frozen
            Next
            mFrozenRows = frozen
            ' A current cell outside the grid moves to its last row or column.
            mRow = Math.Max(0, Math.Min(mRow, mCells.Count - 1))
            mCol = Math.Max(0, Math.Min(mCol, mCols - 1))
            mRowSel = Math.Max(0, Math.Min(mRowSel, mCells.Count - 1))
            mColSel = Math.Max(0, Math.Min(mColSel, mCols - 1))
            mGrid.Invalidate()
        End Sub

        ''' <summary>Gives column c the width set for it (twips to pixels), or leaves the default.</summary>
        Private Sub ShowWidth(ByVal c As Integer)
            If mColWidths(c) < 0 Then Exit Sub
            Dim column As DataGridViewColumn = mGrid.Columns(c)
            column.Width = Math.Max(column.MinimumWidth, CInt(Global.Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(mColWidths(c))))
        End Sub

        Private Sub Repaint()
            ' Repainting the whole grid later costs less than working out the cell's place now.
            If mGrid.IsHandleCreated Then mGrid.Invalidate()
        End Sub

        Private Sub Grid_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs)
            If e.RowIndex < mCells.Count AndAlso e.ColumnIndex < mCols Then
                Dim cell As Cell = mCells(e.RowIndex)(e.ColumnIndex)
                e.Value = If(cell Is Nothing, "", cell.Text)
            End If
        End Sub

        Private Sub Grid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 OrElse e.RowIndex >= mCells.Count OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= mCols Then Exit Sub
            Dim cell As Cell = mCells(e.RowIndex)(e.ColumnIndex)
            Dim back As Drawing.Color = FixedOrPlainBackColor(e.RowIndex, e.ColumnIndex)
            If cell IsNot Nothing Then
                If Not cell.BackColor.IsEmpty Then back = cell.BackColor
                If Not cell.ForeColor.IsEmpty Then e.CellStyle.ForeColor = cell.ForeColor
                If cell.Bold Then
                    If mBoldFont Is Nothing OrElse Not mBoldFont.FontFamily.Equals(mGrid.Font.FontFamily) OrElse mBoldFont.Size <> mGrid.Font.Size Then
                        mBoldFont = New Drawing.Font(mGrid.Font, Drawing.FontStyle.Bold)
                    End If
                    e.CellStyle.Font = mBoldFont
                End If
            End If
            e.CellStyle.BackColor = back
            If e.RowIndex < mFixedRows OrElse e.ColumnIndex < mFixedCols Then
                ' Headings do not show as selected.
                e.CellStyle.SelectionBackColor = back
                e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
            End If
            e.CellStyle.Alignment = CellContentAlignment(AlignmentOf(e.RowIndex, e.ColumnIndex), If(cell Is Nothing, "", cell.Text))
        End Sub

        ''' <summary>The DataGridView alignment for a FlexGrid one: 3 * horizontal + vertical, 9 = general.</summary>
        Private Shared Function CellContentAlignment(ByVal alignment As Integer, ByVal text As String) As DataGridViewContentAlignment
            If alignment < 0 OrElse alignment > 8 Then
                ' General: numbers to the right, other text to the left, both centred vertically.
                alignment = If(text <> "" AndAlso IsNumeric(text), 7, 1)
            End If
            Dim horizontal As Integer = alignment \ 3
            Dim vertical As Integer = alignment Mod 3
            ' DataGridViewContentAlignment is TopLeft 1, TopCenter 2, TopRight 4, then x16 per row.
            Return CType((1 << horizontal) << (4 * vertical), DataGridViewContentAlignment)
        End Function

        Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= mCells.Count OrElse e.ColumnIndex >= mCols Then Exit Sub
            mRow = e.RowIndex
            mCol = e.ColumnIndex
            mRowSel = mRow
            mColSel = mCol
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace

Namespace MSFlexGridLib

    ''' <summary>The plain FlexGrid: the same grid under its own name.</summary>
    Public Class MSFlexGrid
        Inherits Global.AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    End Class

End Namespace

Namespace AxMSFlexGridLib

    ''' <summary>The .NET wrapper of the plain FlexGrid: the same grid under its own name.</summary>
    Public Class AxMSFlexGrid
        Inherits Global.AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
    End Class

End Namespace
