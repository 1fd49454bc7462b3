' Stand-in for the map ActiveX control (a renderer): a map layer (ProgId MapObjectsLT.MapLayer) read
' from a shapefile (.shp geometry, .dbf attributes), and the shapes it holds.
Namespace MapStandIn

    ''' <summary>
    ''' A layer read from the shapefile named by File. A feature's FeatureID is its 1-based record
    ''' number, which is also its row in the .dbf.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("MapObjectsLT.MapLayer")>
    Public Class MapLayer
        Implements MapObjectsLT.MapLayer

        Private fileName As String = ""
        Private layerSymbol As New MapSymbol
        Private ReadOnly fieldNames As New List(Of String)
        Private ReadOnly records As New List(Of String())
        Friend ReadOnly Shapes As New List(Of MapShape)
        Friend Bounds As MapRectangle

        Public Property Name As String = ""

        ''' <summary>
        ''' A layer that is not visible is left out when the map is drawn.
        ''' </summary>
        Public Property Visible As Boolean = True

        ''' <summary>
        ''' The shapefile, with or without its extension; '\' separators and doubled separators are
        ''' accepted, and letter case need not match. A file that is not found leaves the layer empty.
        ''' </summary>
        Public Property File As String
            Get
                Return fileName
            End Get
            Set(value As String)
                fileName = If(value, "")
                Load()
            End Set
        End Property

        Public ReadOnly Property Symbol As MapSymbol
            Get
                Return layerSymbol
            End Get
        End Property

        ''' <summary>
        ''' The names of the values Identify returns: layer, FeatureID, then the .dbf fields.
        ''' </summary>
        Public ReadOnly Property Fields As MapStrings
            Get
                Dim result As New MapStrings
                result.Add("Layer")
                result.Add("FeatureID")
                For Each f In fieldNames
                    result.Add(f)
                Next
                Return result
            End Get
        End Property

        Private Sub Load()
            Shapes.Clear()
            fieldNames.Clear()
            records.Clear()
            Bounds = Nothing
            Dim path = fileName.Replace("\"c, "/"c)
            Do While path.Contains("//")
                path = path.Replace("//", "/")
            Loop
            Dim extension = IO.Path.GetExtension(path).ToLowerInvariant()
            If extension = ".shp" OrElse extension = ".shx" OrElse extension = ".dbf" Then path = path.Substring(0, path.Length - 4)
            Dim shp = FindFile(path & ".shp"), dbf = FindFile(path & ".dbf")
            Name = IO.Path.GetFileNameWithoutExtension(If(shp, path & ".shp"))
            If shp IsNot Nothing Then ReadShp(shp)
            If dbf IsNot Nothing Then ReadDbf(dbf)
        End Sub

        Private Shared Function FindFile(path As String) As String
            If IO.File.Exists(path) Then Return path
            Dim folder = IO.Path.GetDirectoryName(path)
            If folder = "" Then folder = "."
            If Not IO.Directory.Exists(folder) Then Return Nothing
            For Each f In IO.Directory.GetFiles(folder)
                If String.Equals(IO.Path.GetFileName(f), IO.Path.GetFileName(path), StringComparison.OrdinalIgnoreCase) Then Return f
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The .shp file: a 100-byte header (bounding box at byte 36), then records of an 8-byte
        ''' big-endian header (number, length in 16-bit words) and little-endian content. Z and M
        ''' variants are read for their X and Y only.
        ''' </summary>
        Private Sub ReadShp(path As String)
            Dim b = IO.File.ReadAllBytes(path)
            If b.Length < 100 Then Exit Sub
            Dim pos = 100
            Do While pos + 12 <= b.Length
                Dim c = pos + 8, kind = BitConverter.ToInt32(b, c)
                Dim shape As New MapShape(Shapes.Count + 1, If(kind = 31, 0, kind Mod 10))
                If shape.ShapeType = 1 Then
                    shape.Parts.Add(ReadXY(b, c + 4, 1))
                ElseIf shape.ShapeType = 8 Then
                    shape.Parts.Add(ReadXY(b, c + 40, BitConverter.ToInt32(b, c + 36)))
                ElseIf shape.ShapeType = 3 OrElse shape.ShapeType = 5 Then
                    Dim parts = BitConverter.ToInt32(b, c + 36), points = BitConverter.ToInt32(b, c + 40)
                    For i = 0 To parts - 1
                        Dim first = BitConverter.ToInt32(b, c + 44 + 4 * i)
                        Dim last = If(i < parts - 1, BitConverter.ToInt32(b, c + 48 + 4 * i), points)
                        shape.Parts.Add(ReadXY(b, c + 44 + 4 * parts + 16 * first, last - first))
                    Next
                End If
                Shapes.Add(shape)
                pos = c + 2 * ((CInt(b(pos + 4)) << 24) Or (CInt(b(pos + 5)) << 16) Or (CInt(b(pos + 6)) << 8) Or b(pos + 7))
            Loop
            Bounds = New MapRectangle(BitConverter.ToDouble(b, 36), BitConverter.ToDouble(b, 44), BitConverter.ToDouble(b, 52), BitConverter.ToDouble(b, 60))
        End Sub

        Private Shared Function ReadXY(b As Byte(), at As Integer, count As Integer) As Double()
            Dim xy(2 * count - 1) As Double
            For i = 0 To 2 * count - 1
                xy(i) = BitConverter.ToDouble(b, at + 8 * i)
            Next
            Return xy
        End Function

        ''' <summary>
        ''' The .dbf file: record count at byte 4, header and record length at 8 and 10, 32-byte field
        ''' descriptors from byte 32 up to &amp;H0D, then fixed-width records after a deletion flag.
        ''' </summary>
        Private Sub ReadDbf(path As String)
            Dim b = IO.File.ReadAllBytes(path)
            If b.Length < 32 Then Exit Sub
            Dim latin1 = Text.Encoding.GetEncoding(28591)
            Dim count = BitConverter.ToInt32(b, 4), headerLength = BitConverter.ToInt16(b, 8), recordLength = BitConverter.ToInt16(b, 10)
            Dim widths As New List(Of Integer)
            For p = 32 To headerLength - 32 Step 32
                If b(p) = &HD Then Exit For
                fieldNames.Add(latin1.GetString(b, p, 11).Split(ChrW(0))(0).Trim())
                widths.Add(b(p + 16))
            Next
            For r = 0 To count - 1
                Dim at = headerLength + r * recordLength + 1
                If at + recordLength - 1 > b.Length Then Exit For
                Dim values(widths.Count - 1) As String
                For f = 0 To widths.Count - 1
                    values(f) = latin1.GetString(b, at, widths(f)).Trim()
                    at += widths(f)
                Next
                records.Add(values)
            Next
        End Sub

        ''' <summary>
        ''' The feature nearest the point within searchTol map units (a point inside a polygon is at
        ''' distance 0): its layer name, FeatureID and .dbf values, or an empty list when none is near.
        ''' </summary>
        Public Function Identify(point As Object, searchTol As Double) As Object Implements MapObjectsLT._MapLayer.Identify
            Dim p = DirectCast(point, MapPoint)
            Dim best As MapShape = Nothing, bestDistance = searchTol
            For Each s In Shapes
                Dim d = s.DistanceTo(p.X, p.Y)
                If d <= bestDistance Then
                    best = s
                    bestDistance = d
                End If
            Next
            Dim result As New MapStrings
            If best IsNot Nothing Then
                result.Add(Name)
                result.Add(CStr(best.FeatureID))
                If best.FeatureID <= records.Count Then
                    For Each v In records(best.FeatureID - 1)
                        result.Add(v)
                    Next
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' The first shape where "FeatureID = value" holds, or Nothing.
        ''' </summary>
        Public Function Find(expression As String) As Object Implements MapObjectsLT._MapLayer.Find
            Dim parts = expression.Split("="c)
            Return Shapes.Find(Function(s) s.FeatureID = Val(parts(parts.Length - 1)))
        End Function

        Friend Sub Draw(map As MapControl, g As Graphics)
            If Not Visible Then Exit Sub
            For Each s In Shapes
                s.Draw(map, g, layerSymbol)
            Next
        End Sub

        Private Function GetName() As String Implements MapObjectsLT._MapLayer.get_Name
            Return Name
        End Function

        Private Sub SetName(value As String) Implements MapObjectsLT._MapLayer.set_Name
            Name = value
        End Sub

        Private Function GetVisible() As Boolean Implements MapObjectsLT._MapLayer.get_Visible
            Return Visible
        End Function

        Private Sub SetVisible(value As Boolean) Implements MapObjectsLT._MapLayer.set_Visible
            Visible = value
        End Sub

        Private Function GetSymbol() As Object Implements MapObjectsLT._MapLayer.get_Symbol
            Return layerSymbol
        End Function

        Private Sub SetSymbol(value As Object) Implements MapObjectsLT._MapLayer.set_Symbol
            layerSymbol = DirectCast(value, MapSymbol)
        End Sub

        Private Function GetLayerType() As MapObjectsLT.LayerTypeConstants Implements MapObjectsLT._MapLayer.get_LayerType
            Return MapObjectsLT.LayerTypeConstants.moMapLayer
        End Function

        ' The members below are not used by the program.
        Private Shared Function Unused() As Exception
            Return New NotSupportedException("This member of the map layer is not used by the program.")
        End Function

        Private Function UnusedObject() As Object Implements MapObjectsLT._MapLayer.get_Shapes, MapObjectsLT._MapLayer.get_SelectionSymbol, MapObjectsLT._MapLayer.get__NewEnum, MapObjectsLT._MapLayer.get_TipFields, MapObjectsLT._MapLayer.get_LabelExpression, MapObjectsLT._MapLayer.FindNext
            Throw Unused()
        End Function

        Private Sub UnusedObject(value As Object) Implements MapObjectsLT._MapLayer.set_Shapes, MapObjectsLT._MapLayer.set_SelectionSymbol, MapObjectsLT._MapLayer.set_TipFields
            Throw Unused()
        End Sub

        Private Function UnusedBoolean() As Boolean Implements MapObjectsLT._MapLayer.get_Selectable, MapObjectsLT._MapLayer.get_ShowTips, MapObjectsLT._MapLayer.get_ShowLabels
            Throw Unused()
        End Function

        Private Sub UnusedBoolean(value As Boolean) Implements MapObjectsLT._MapLayer.set_Selectable, MapObjectsLT._MapLayer.set_ShowTips, MapObjectsLT._MapLayer.set_ShowLabels
            Throw Unused()
        End Sub

        Private Function UnusedInteger() As Integer Implements MapObjectsLT._MapLayer.get_Tag, MapObjectsLT._MapLayer.get_TextField
            Throw Unused()
        End Function

        Private Sub UnusedInteger(value As Integer) Implements MapObjectsLT._MapLayer.set_Tag, MapObjectsLT._MapLayer.set_TextField
            Throw Unused()
        End Sub

        Private Function UnusedDouble() As Double Implements MapObjectsLT._MapLayer.get_MaximumZoom, MapObjectsLT._MapLayer.get_MinimumZoom
            Throw Unused()
        End Function

        Private Sub UnusedDouble(value As Double) Implements MapObjectsLT._MapLayer.set_MaximumZoom, MapObjectsLT._MapLayer.set_MinimumZoom
            Throw Unused()
        End Sub

        Private Sub UnusedString(value As String) Implements MapObjectsLT._MapLayer.set_LabelExpression
            Throw Unused()
        End Sub

        Private Sub UnusedLayerType(value As MapObjectsLT.LayerTypeConstants) Implements MapObjectsLT._MapLayer.set_LayerType
            Throw Unused()
        End Sub

        Private Function UnusedFieldName(index As Short) As String Implements MapObjectsLT._MapLayer.get_FieldName
            Throw Unused()
        End Function

        Private Sub UnusedFieldName(index As Short, value As String) Implements MapObjectsLT._MapLayer.set_FieldName
            Throw Unused()
        End Sub

        Private Sub UnusedAboutBox() Implements MapObjectsLT._MapLayer.AboutBox, MapObjectsLT._MapLayer.Refresh
            Throw Unused()
        End Sub
    End Class

    ''' <summary>
    ''' One shapefile record: its FeatureID, its kind (1 point, 3 polyline, 5 polygon, 8 multipoint,
    ''' 0 none) and its parts, each a run of X, Y pairs in map units.
    ''' </summary>
    Public Class MapShape
        Implements MapObjectsLT.Shape

        Public ReadOnly Property FeatureID As Integer
        Public ReadOnly Property ShapeType As Integer
        Friend ReadOnly Parts As New List(Of Double())

        Friend Sub New(featureID As Integer, shapeType As Integer)
            Me.FeatureID = featureID
            Me.ShapeType = shapeType
        End Sub

        ''' <summary>
        ''' The distance from (x, y) to the nearest point or edge; 0 inside a polygon.
        ''' </summary>
        Friend Function DistanceTo(x As Double, y As Double) As Double
            Dim best = Double.MaxValue, inside = False
            For Each p In Parts
                For i = 0 To p.Length - 2 Step 2
                    If ShapeType = 1 OrElse ShapeType = 8 Then
                        best = Math.Min(best, Math.Sqrt((p(i) - x) ^ 2 + (p(i + 1) - y) ^ 2))
                    ElseIf i >= 2 Then
                        Dim x1 = p(i - 2), y1 = p(i - 1), dx = p(i) - x1, dy = p(i + 1) - y1
                        Dim t = If(dx = 0 AndAlso dy = 0, 0, Math.Max(0, Math.Min(1, ((x - x1) * dx + (y - y1) * dy) / (dx * dx + dy * dy))))
                        best = Math.Min(best, Math.Sqrt((x1 + t * dx - x) ^ 2 + (y1 + t * dy - y) ^ 2))
                        If ShapeType = 5 AndAlso (y1 > y) <> (p(i + 1) > y) AndAlso x < x1 + (y - y1) * dx / dy Then inside = Not inside
                    End If
                Next
            Next
            Return If(inside, 0, best)
        End Function

        Friend Sub Draw(map As MapControl, g As Graphics, symbol As MapSymbol)
            Dim colour = symbol.DrawingColor()
            Using brush As New SolidBrush(colour), pen As New Pen(colour), outline As New Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)
                For Each p In Parts
                    Dim screen = map.ToScreen(p)
                    If ShapeType = 5 AndAlso screen.Length >= 3 Then
                        outline.AddPolygon(screen)
                    ElseIf ShapeType = 3 AndAlso screen.Length >= 2 Then
                        g.DrawLines(pen, screen)
                    ElseIf ShapeType = 1 OrElse ShapeType = 8 Then
                        For Each c In screen
                            DrawMarker(g, brush, pen, symbol.Style, c)
                        Next
                    End If
                Next
                ' Polygon rings go in one path, so a ring inside another is left as a hole.
                If outline.PointCount > 0 Then
                    g.FillPath(brush, outline)
                    g.DrawPath(Pens.Black, outline)
                End If
            End Using
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, brush As Brush, pen As Pen, style As Short, c As PointF)
            Const r As Single = 4
            Select Case style
                Case 1
                    g.FillRectangle(brush, c.X - r, c.Y - r, 2 * r, 2 * r)
                Case 2
                    g.FillPolygon(brush, {New PointF(c.X, c.Y - r - 1), New PointF(c.X - r - 1, c.Y + r), New PointF(c.X + r + 1, c.Y + r)})
                Case 3
                    g.DrawLine(pen, c.X - r, c.Y, c.X + r, c.Y)
                    g.DrawLine(pen, c.X, c.Y - r, c.X, c.Y + r)
                Case Else
                    g.FillEllipse(brush, c.X - r, c.Y - r, 2 * r, 2 * r)
            End Select
        End Sub
    End Class
End Namespace
