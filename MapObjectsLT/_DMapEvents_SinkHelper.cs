using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// ComEventInterface on _DMapEvents_Event names this class as the sink, so it receives the COM
    /// event calls.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _DMapEvents_SinkHelper : _DMapEvents
    {
        /// <summary>
        /// Each field holds the managed handlers for one event, and it stays null until a handler
        /// is attached.
        /// </summary>
        public _DMapEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _DMapEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _DMapEvents_MouseUpEventHandler m_MouseUpDelegate;
        public _DMapEvents_BeforeLayerDrawEventHandler m_BeforeLayerDrawDelegate;
        public _DMapEvents_AfterLayerDrawEventHandler m_AfterLayerDrawDelegate;
        /// <summary>
        /// The constructor sets this to 0; it is meant to hold the connection cookie for the event
        /// advise.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Every dispatch checks for null first, so an event with no subscriber is dropped without
        /// an exception.
        /// </summary>
        public void MouseDown(short a, short b, int c, int d)
        {
            if (m_MouseDownDelegate != null)
            {
                // The arguments pass through in COM order: a and b are Button and Shift, c and d
                // are X and Y.
                m_MouseDownDelegate(a, b, c, d);
            }
        }

        public void MouseMove(short a, short b, int c, int d)
        {
            if (m_MouseMoveDelegate != null)
            {
                m_MouseMoveDelegate(a, b, c, d);
            }
        }

        public void MouseUp(short a, short b, int c, int d)
        {
            if (m_MouseUpDelegate != null)
            {
                m_MouseUpDelegate(a, b, c, d);
            }
        }

        /// <summary>
        /// a is the layer number and b is the device-context handle, carried as an int.
        /// </summary>
        public void BeforeLayerDraw(short a, int b)
        {
            if (m_BeforeLayerDrawDelegate != null)
            {
                m_BeforeLayerDrawDelegate(a, b);
            }
        }

        public void AfterLayerDraw(short a, int b)
        {
            if (m_AfterLayerDrawDelegate != null)
            {
                m_AfterLayerDrawDelegate(a, b);
            }
        }

        /// <summary>
        /// Being internal keeps other assemblies from creating a sink directly.
        /// </summary>
        internal _DMapEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_BeforeLayerDrawDelegate = null;
            m_AfterLayerDrawDelegate = null;
        }
    }
}
