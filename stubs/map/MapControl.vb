' Stand-in for the map ActiveX control (a renderer): the map itself (ProgId MapObjectsLT.Map), a
' control that draws its layers, zooms to an extent, converts between pixels and map units and
' raises the control's mouse and layer-draw events.
Namespace MapStandIn

    ''' <summary>
    ''' The map. Layers are drawn from the highest index down to 0, so layer 0 is on top, with
    ''' BeforeLayerDraw and AfterLayerDraw around each; a DrawShape made during AfterLayerDraw lands
    ''' in the frame being drawn. Mouse events carry VB6 codes: button 1 left, 2 right, 4 middle;
    ''' shift 1 Shift, 2 Ctrl, 4 Alt; x and y in pixels.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("MapObjectsLT.Map")>
    Public Class MapControl
        Inherits UserControl
        Implements MapObjectsLT.Map

        Private ReadOnly mapLayers As MapLayers
        Private shown As MapRectangle ' the extent set by the caller; Nothing follows the full extent
        Private frame As Bitmap
        Private dirty As Boolean = True
        Private canvas As Graphics ' the frame being drawn, while the layers are drawn
        Private pixelsPerUnit, originX, originY As Double ' pixels per map unit and the map point at pixel (0, 0)
        Private buttonDown, tracking As Boolean
        Private dragFrom, dragTo As Point

        Public Event MapMouseDown As MapObjectsLT._DMapEvents_MouseDownEventHandler Implements MapObjectsLT._DMapEvents_Event.MouseDown
        Public Event MapMouseMove As MapObjectsLT._DMapEvents_MouseMoveEventHandler Implements MapObjectsLT._DMapEvents_Event.MouseMove
        Public Event MapMouseUp As MapObjectsLT._DMapEvents_MouseUpEventHandler Implements MapObjectsLT._DMapEvents_Event.MouseUp
        Public Event BeforeLayerDraw As MapObjectsLT._DMapEvents_BeforeLayerDrawEventHandler Implements MapObjectsLT._DMapEvents_Event.BeforeLayerDraw
        Public Event AfterLayerDraw As MapObjectsLT._DMapEvents_AfterLayerDrawEventHandler Implements MapObjectsLT._DMapEvents_Event.AfterLayerDraw

        Public Sub New()
            mapLayers = New MapLayers(Me)
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Public Function GetLayers() As MapObjectsLT.Layers Implements MapObjectsLT._DMap.get_Layers
            Return mapLayers
        End Function

        ''' <summary>
        ''' The union of the layers' bounding boxes, widened where it has no width or height.
        ''' </summary>
        Public Function GetFullExtent() As MapObjectsLT.Rectangle Implements MapObjectsLT._DMap.get_FullExtent
            Dim r As MapRectangle = Nothing
            For i = 0 To mapLayers.Count - 1
                Dim b = DirectCast(mapLayers.Item(i), MapLayer).Bounds
                If b Is Nothing Then Continue For
                r = If(r Is Nothing, New MapRectangle(b.Left, b.Bottom, b.Right, b.Top), New MapRectangle(Math.Min(r.Left, b.Left), Math.Min(r.Bottom, b.Bottom), Math.Max(r.Right, b.Right), Math.Max(r.Top, b.Top)))
            Next
            If r Is Nothing Then Return New MapRectangle(0, 0, 1, 1)
            Dim margin = Math.Max(r.Right - r.Left, r.Top - r.Bottom)
            If margin = 0 Then margin = 1
            If r.Right = r.Left Then r.Inset(-margin / 2, 0)
            If r.Top = r.Bottom Then r.Inset(0, -margin / 2)
            Return r
        End Function

        ''' <summary>
        ''' The area shown: the extent asked for, widened on one axis to the window's proportions.
        ''' </summary>
        Public Function GetExtent() As MapObjectsLT.Rectangle Implements MapObjectsLT._DMap.get_Extent
            Fit()
            Return New MapRectangle(originX, originY - ClientSize.Height / pixelsPerUnit, originX + ClientSize.Width / pixelsPerUnit, originY)
        End Function

        ''' <summary>
        ''' A rectangle without width and height (a click without a drag) leaves the extent as it is.
        ''' </summary>
        Public Sub SetExtent(value As MapObjectsLT.Rectangle) Implements MapObjectsLT._DMap.set_Extent
            Dim r = DirectCast(value, MapRectangle)
            If r.Right - r.Left <= 0 AndAlso r.Top - r.Bottom <= 0 Then Exit Sub
            shown = New MapRectangle(r.Left, r.Bottom, r.Right, r.Top)
            Redraw()
        End Sub

        Friend Sub ResetExtent()
            shown = Nothing
            Redraw()
        End Sub

        Friend Sub Redraw()
            dirty = True
            Invalidate()
        End Sub

        ''' <summary>
        ''' Redraws every layer now, raising the layer-draw events.
        ''' </summary>
        Public Overrides Sub Refresh() Implements MapObjectsLT._DMap.Refresh
            dirty = True
            MyBase.Refresh()
        End Sub

        Private Sub Fit()
            Dim r = DirectCast(If(shown, GetFullExtent()), MapRectangle)
            Dim w = Math.Max(ClientSize.Width, 1), h = Math.Max(ClientSize.Height, 1)
            ' A margin of a marker's size keeps the points on the extent's edges whole.
            pixelsPerUnit = Math.Min(Math.Max(w - 16, 1) / Math.Max(r.Right - r.Left, 1.0E-300), Math.Max(h - 16, 1) / Math.Max(r.Top - r.Bottom, 1.0E-300))
            originX = (r.Left + r.Right) / 2 - w / 2 / pixelsPerUnit
            originY = (r.Bottom + r.Top) / 2 + h / 2 / pixelsPerUnit
        End Sub

        Friend Function ToScreen(xy As Double()) As PointF()
            Dim points(xy.Length \ 2 - 1) As PointF
            For i = 0 To points.Length - 1
                points(i) = New PointF(CSng((xy(2 * i) - originX) * pixelsPerUnit), CSng((originY - xy(2 * i + 1)) * pixelsPerUnit))
            Next
            Return points
        End Function

        Public Function ToMapPoint(x As Single, y As Single) As Object Implements MapObjectsLT._DMap.ToMapPoint
            Fit()
            Return New MapPoint(originX + x / pixelsPerUnit, originY - y / pixelsPerUnit)
        End Function

        Public Function ToMapDistance(distance As Single) As Double Implements MapObjectsLT._DMap.ToMapDistance
            Fit()
            Return distance / pixelsPerUnit
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If dirty OrElse frame Is Nothing OrElse frame.Size <> ClientSize Then DrawLayers()
            e.Graphics.DrawImageUnscaled(frame, 0, 0)
            If tracking Then
                e.Graphics.DrawRectangle(Pens.Black, Math.Min(dragFrom.X, dragTo.X), Math.Min(dragFrom.Y, dragTo.Y), Math.Abs(dragTo.X - dragFrom.X), Math.Abs(dragTo.Y - dragFrom.Y))
            End If
        End Sub

        Private Sub DrawLayers()
            If frame IsNot Nothing Then frame.Dispose()
            frame = New Bitmap(Math.Max(ClientSize.Width, 1), Math.Max(ClientSize.Height, 1))
            dirty = False
            Fit()
            canvas = Graphics.FromImage(frame)
            Try
                canvas.Clear(BackColor)
                canvas.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                For i = mapLayers.Count - 1 To 0 Step -1
                    RaiseEvent BeforeLayerDraw(CShort(i), 0)
                    DirectCast(mapLayers.Item(i), MapLayer).Draw(Me, canvas)
                    RaiseEvent AfterLayerDraw(CShort(i), 0)
                Next
            Finally
                canvas.Dispose()
                canvas = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Draws a shape in the symbol's colour and style: into the frame being drawn during the
        ''' layer-draw events, else over the map until it is next redrawn.
        ''' </summary>
        Public Sub DrawShape(shape As Object, symbol As Object) Implements MapObjectsLT._DMap.DrawShape
            Dim s = TryCast(shape, MapShape)
            If s Is Nothing Then Exit Sub
            If canvas IsNot Nothing Then
                s.Draw(Me, canvas, DirectCast(symbol, MapSymbol))
            ElseIf frame IsNot Nothing Then
                Fit()
                Using g = Graphics.FromImage(frame)
                    s.Draw(Me, g, DirectCast(symbol, MapSymbol))
                End Using
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Redraw()
        End Sub

        Private Shared Function ButtonCode(button As MouseButtons) As Short
            Return CShort(If((button And MouseButtons.Left) <> 0, 1, 0) Or If((button And MouseButtons.Right) <> 0, 2, 0) Or If((button And MouseButtons.Middle) <> 0, 4, 0))
        End Function

        Private Shared Function ShiftCode() As Short
            Dim keys = Control.ModifierKeys
            Return CShort(If((keys And Keys.Shift) <> 0, 1, 0) Or If((keys And Keys.Control) <> 0, 2, 0) Or If((keys And Keys.Alt) <> 0, 4, 0))
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            buttonDown = True
            dragFrom = e.Location
            dragTo = e.Location
            RaiseEvent MapMouseDown(ButtonCode(e.Button), ShiftCode(), e.X, e.Y)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            dragTo = e.Location
            If tracking Then Invalidate()
            RaiseEvent MapMouseMove(ButtonCode(e.Button), ShiftCode(), e.X, e.Y)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            buttonDown = False
            dragTo = e.Location
            RaiseEvent MapMouseUp(ButtonCode(e.Button), ShiftCode(), e.X, e.Y)
        End Sub

        ''' <summary>
        ''' Called while a mouse button is down: shows a rubber-band rectangle from the press to the
        ''' pointer until the button is released, and returns it in map units.
        ''' </summary>
        Public Function TrackRectangle() As Object Implements MapObjectsLT._DMap.TrackRectangle
            tracking = True
            Try
                Do While buttonDown AndAlso Not IsDisposed
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop
            Finally
                tracking = False
                Invalidate()
            End Try
            Dim a = DirectCast(ToMapPoint(dragFrom.X, dragFrom.Y), MapPoint), b = DirectCast(ToMapPoint(dragTo.X, dragTo.Y), MapPoint)
            Return New MapRectangle(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y))
        End Function

        ' The members below are not used by the program.
        Friend Shared Function Unused() As Exception
            Return New NotSupportedException("This member of the map stand-in is not used by the program.")
        End Function

        Private Function UnusedGetMousePointer() As MapObjectsLT.MousePointerConstants Implements MapObjectsLT._DMap.get_MousePointer
            Throw Unused()
        End Function

        Private Sub UnusedSetMousePointer(value As MapObjectsLT.MousePointerConstants) Implements MapObjectsLT._DMap.set_MousePointer
            Throw Unused()
        End Sub

        Private Sub UnusedSetLayers(value As MapObjectsLT.Layers) Implements MapObjectsLT._DMap.set_Layers
            Throw Unused()
        End Sub

        Private Function UnusedGetTrackingRectangle() As MapObjectsLT.Rectangle Implements MapObjectsLT._DMap.get_TrackingRectangle
            Throw Unused()
        End Function

        Private Sub UnusedSetTrackingRectangle(value As MapObjectsLT.Rectangle) Implements MapObjectsLT._DMap.set_TrackingRectangle
            Throw Unused()
        End Sub

        Private Sub UnusedCommand() Implements MapObjectsLT._DMap.Pan, MapObjectsLT._DMap.AboutBox
            Throw Unused()
        End Sub

        Private Sub UnusedCenterAt(x As Double, y As Double) Implements MapObjectsLT._DMap.CenterAt
            Throw Unused()
        End Sub

        Private Sub UnusedRefreshLayer(index As Short) Implements MapObjectsLT._DMap.RefreshLayer
            Throw Unused()
        End Sub

        Private Sub UnusedPrintMap(docName As String, outputFile As String, landscape As Boolean) Implements MapObjectsLT._DMap.PrintMap
            Throw Unused()
        End Sub

        Private Sub UnusedFlashShape(shape As Object, numTimes As Short) Implements MapObjectsLT._DMap.FlashShape
            Throw Unused()
        End Sub

        Private Sub UnusedExportMap(exportType As Short, outputFile As String, scaleFactor As Double) Implements MapObjectsLT._DMap.ExportMap
            Throw Unused()
        End Sub
    End Class
End Namespace
