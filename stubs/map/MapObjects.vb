' Stand-in for the map ActiveX control (a renderer): the small objects it hands out and takes back —
' Symbol (ProgId MapObjectsLT.Symbol), the layer collection, string lists, rectangles, points and shapes.
Namespace MapStandIn

    ''' <summary>
    ''' How a layer or a drawn shape looks: Color is an OLE colour (&amp;H00BBGGRR), Style a marker
    ''' style for points (0 circle, 1 square, 2 triangle, 3 cross).
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("MapObjectsLT.Symbol")>
    Public Class MapSymbol
        Implements MapObjectsLT.Symbol

        Public Property Color As UInteger Implements MapObjectsLT.Symbol.Color
        Public Property Style As Short Implements MapObjectsLT.Symbol.Style

        Friend Function DrawingColor() As Color
            Return System.Drawing.Color.FromArgb(CInt(Color And &HFFUI), CInt((Color >> 8) And &HFFUI), CInt((Color >> 16) And &HFFUI))
        End Function
    End Class

    ''' <summary>
    ''' The map's layers. Add puts a layer on top, at index 0; the indexer takes a 0-based position.
    ''' </summary>
    Public Class MapLayers
        Implements MapObjectsLT.Layers

        Private ReadOnly owner As MapControl
        Private ReadOnly list As New List(Of MapLayer)

        Friend Sub New(owner As MapControl)
            Me.owner = owner
        End Sub

        Friend ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Item(index As Object) As Object Implements MapObjectsLT.Layers.Item
            Return list(CInt(index))
        End Function

        Default Public ReadOnly Property ItemByIndex(index As Object) As Object Implements MapObjectsLT.Layers._Item
            Get
                Return Item(index)
            End Get
        End Property

        ''' <summary>
        ''' A layer without data (no shapefile read) is not added, and Add answers False.
        ''' </summary>
        Public Function Add(layer As Object) As Boolean Implements MapObjectsLT.Layers.Add
            Dim l = TryCast(layer, MapLayer)
            If l Is Nothing OrElse l.Shapes.Count = 0 Then Return False
            list.Insert(0, l)
            owner.Redraw()
            Return True
        End Function

        Private Sub UnusedRemove(index As Short) Implements MapObjectsLT.Layers.Remove, MapObjectsLT.Layers.MoveToTop, MapObjectsLT.Layers.MoveToBottom
            Throw MapControl.Unused()
        End Sub

        ''' <summary>
        ''' Clearing also lets the extent follow the next layers added.
        ''' </summary>
        Public Sub Clear() Implements MapObjectsLT.Layers.Clear
            list.Clear()
            owner.ResetExtent()
        End Sub

        Private Sub UnusedMoveTo(fromIndex As Short, toIndex As Short) Implements MapObjectsLT.Layers.MoveTo
            Throw MapControl.Unused()
        End Sub
    End Class

    ''' <summary>
    ''' A 0-based list of strings, as Identify and Fields return.
    ''' </summary>
    Public Class MapStrings
        Implements MapObjectsLT.Strings

        Private ReadOnly list As New List(Of String)

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Private Function GetCount() As Integer Implements MapObjectsLT._Strings.get_Count
            Return list.Count
        End Function

        Private Sub UnusedSetCount(value As Integer) Implements MapObjectsLT._Strings.set_Count
            Throw MapControl.Unused()
        End Sub

        Public Function Item(index As Object) As String Implements MapObjectsLT._Strings.Item
            Return list(CInt(index))
        End Function

        Default Public ReadOnly Property ItemByIndex(index As Object) As String Implements MapObjectsLT._Strings._Item
            Get
                Return list(CInt(index))
            End Get
        End Property

        Public Function Add(value As String) As Boolean Implements MapObjectsLT._Strings.Add
            list.Add(value)
            Return True
        End Function

        Public Sub Clear() Implements MapObjectsLT._Strings.Clear
            list.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' A rectangle in map units; Top is the larger Y.
    ''' </summary>
    Public Class MapRectangle
        Implements MapObjectsLT.Rectangle

        Public Property Left As Double
        Public Property Bottom As Double
        Public Property Right As Double
        Public Property Top As Double

        Public Sub New(left As Double, bottom As Double, right As Double, top As Double)
            Me.Left = left
            Me.Bottom = bottom
            Me.Right = right
            Me.Top = top
        End Sub

        Public Sub Inset(deltaX As Double, deltaY As Double) Implements MapObjectsLT.Rectangle.Inset
            Left += deltaX
            Right -= deltaX
            Bottom += deltaY
            Top -= deltaY
        End Sub

        Private Sub UnusedOffset(deltaX As Double, deltaY As Double) Implements MapObjectsLT.Rectangle.Offset
            Throw MapControl.Unused()
        End Sub

        Private Sub UnusedScaleRectangle(percentage As Double) Implements MapObjectsLT.Rectangle.ScaleRectangle
            Throw MapControl.Unused()
        End Sub
    End Class

    Public Class MapPoint
        Implements MapObjectsLT.Point

        Public Property X As Double
        Public Property Y As Double

        Public Sub New(x As Double, y As Double)
            Me.X = x
            Me.Y = y
        End Sub
    End Class
End Namespace
