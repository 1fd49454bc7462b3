namespace AxMapObjectsLT
{
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    /// <summary>
    /// No class interface is generated, so COM reaches this sink only through the _DMapEvents
    /// interface it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxMapEventMulticaster : MapObjectsLT._DMapEvents
    {
        private AxMap parent;

        public AxMapEventMulticaster(AxMap parent)
        {
            this.parent = parent;
        }

        virtual public void MouseDown(short button, short shift, int x, int y)
        {
            _DMapEvents_MouseDownEvent _mouseDownEvent = new _DMapEvents_MouseDownEvent(button, shift, x, y);
            // The wrapper, not this sink, is passed as sender, so host handlers see the control
            // they subscribed to.
            parent.RaiseOnMouseDownEvent(parent, _mouseDownEvent);
        }

        virtual public void MouseMove(short button, short shift, int x, int y)
        {
            _DMapEvents_MouseMoveEvent _mouseMoveEvent = new _DMapEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, _mouseMoveEvent);
        }

        virtual public void MouseUp(short button, short shift, int x, int y)
        {
            _DMapEvents_MouseUpEvent _mouseUpEvent = new _DMapEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, _mouseUpEvent);
        }

        virtual public void BeforeLayerDraw(short index, int hdc)
        {
            // The layer index and device-context handle are forwarded unchanged.
            _DMapEvents_BeforeLayerDrawEvent _beforeLayerDrawEvent = new _DMapEvents_BeforeLayerDrawEvent(index, hdc);
            parent.RaiseOnBeforeLayerDraw(parent, _beforeLayerDrawEvent);
        }

        virtual public void AfterLayerDraw(short index, int hdc)
        {
            _DMapEvents_AfterLayerDrawEvent _afterLayerDrawEvent = new _DMapEvents_AfterLayerDrawEvent(index, hdc);
            parent.RaiseOnAfterLayerDraw(parent, _afterLayerDrawEvent);
        }
    }
}
