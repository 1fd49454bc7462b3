/*
 * Defines the delegate and argument types behind AxMap's five public events. Each argument class
 * is a mutable holder: its constructor copies each parameter unchanged into the public field of
 * the same name, with no checks, and a handler can overwrite those fields.
 */
namespace AxMapObjectsLT
{
    /// <summary>
    /// The event arguments and handler delegates of AxMap. Each argument class carries the
    /// parameters of one _DMapEvents method in public fields, as the handlers read them
    /// (button, shift, x and y in pixels; the layer index and device-context handle).
    /// </summary>
    public delegate void _DMapEvents_MouseDownEventHandler(object sender, _DMapEvents_MouseDownEvent e);

    /// <summary>
    /// The three mouse argument classes have identical fields and constructors but are distinct
    /// types, so a handler for one mouse event cannot be attached to another.
    /// </summary>
    public class _DMapEvents_MouseDownEvent
    {
        public short button;
        public short shift;
        /// <summary>
        /// x and y are int, whereas button and shift are short.
        /// </summary>
        public int x;
        public int y;

        public _DMapEvents_MouseDownEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public delegate void _DMapEvents_MouseMoveEventHandler(object sender, _DMapEvents_MouseMoveEvent e);

    public class _DMapEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _DMapEvents_MouseMoveEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public delegate void _DMapEvents_MouseUpEventHandler(object sender, _DMapEvents_MouseUpEvent e);

    public class _DMapEvents_MouseUpEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _DMapEvents_MouseUpEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public delegate void _DMapEvents_BeforeLayerDrawEventHandler(object sender, _DMapEvents_BeforeLayerDrawEvent e);

    /// <summary>
    /// index is a short, the same width as the indexes that Layers' Remove and MoveTo methods take.
    /// </summary>
    public class _DMapEvents_BeforeLayerDrawEvent
    {
        public short index;
        /// <summary>
        /// The handle is stored exactly as it arrives; nothing in this class opens or releases it.
        /// </summary>
        public int hdc;

        public _DMapEvents_BeforeLayerDrawEvent(short index, int hdc)
        {
            this.index = index;
            this.hdc = hdc;
        }
    }

    public delegate void _DMapEvents_AfterLayerDrawEventHandler(object sender, _DMapEvents_AfterLayerDrawEvent e);

    /// <summary>
    /// Its fields and constructor are identical to those of _DMapEvents_BeforeLayerDrawEvent.
    /// </summary>
    public class _DMapEvents_AfterLayerDrawEvent
    {
        public short index;
        public int hdc;

        public _DMapEvents_AfterLayerDrawEvent(short index, int hdc)
        {
            this.index = index;
            this.hdc = hdc;
        }
    }
}
