/*
 * Receives the map's mouse and layer-drawing events through the _DMapEvents interface and forwards
 * each one to the owning AxMap. Each event's arguments are packed into a matching event-argument
 * object, and the AxMap is passed as the sender.
 */
namespace AxMapObjectsLT
{
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    /// <summary>
    /// With ClassInterfaceType.None, COM sees only the implemented _DMapEvents interface and no
    /// generated class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxMapEventMulticaster : MapObjectsLT._DMapEvents
    {
        /// <summary>
        /// Set only in the constructor, and every handler calls through it, so a null parent throws
        /// on the first event.
        /// </summary>
        private AxMap parent;

        public AxMapEventMulticaster(AxMap parent)
        {
            this.parent = parent;
        }

        virtual public void MouseDown(short button, short shift, int x, int y)
        {
            parent.RaiseOnMouseDownEvent(parent, new _DMapEvents_MouseDownEvent(button, shift, x, y));
        }

        virtual public void MouseMove(short button, short shift, int x, int y)
        {
            parent.RaiseOnMouseMoveEvent(parent, new _DMapEvents_MouseMoveEvent(button, shift, x, y));
        }

        virtual public void MouseUp(short button, short shift, int x, int y)
        {
            parent.RaiseOnMouseUpEvent(parent, new _DMapEvents_MouseUpEvent(button, shift, x, y));
        }

        virtual public void BeforeLayerDraw(short index, int hdc)
        {
            // The layer index and device-context handle pass through unchanged.
            parent.RaiseOnBeforeLayerDraw(parent, new _DMapEvents_BeforeLayerDrawEvent(index, hdc));
        }

        virtual public void AfterLayerDraw(short index, int hdc)
        {
            parent.RaiseOnAfterLayerDraw(parent, new _DMapEvents_AfterLayerDrawEvent(index, hdc));
        }
    }
}
