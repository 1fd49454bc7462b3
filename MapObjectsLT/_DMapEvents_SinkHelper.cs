/*
 * Receives the map's callbacks through _DMapEvents and forwards each one to the delegate stored in
 * its matching public field. A null field means no listener, so that callback returns without
 * doing anything. The fields are public so code outside the class can fill and clear them. The
 * internal constructor means only this assembly creates instances.
 */
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _DMapEvents_SinkHelper : _DMapEvents
    {
        public _DMapEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _DMapEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _DMapEvents_MouseUpEventHandler m_MouseUpDelegate;
        public _DMapEvents_BeforeLayerDrawEventHandler m_BeforeLayerDrawDelegate;
        public _DMapEvents_AfterLayerDrawEventHandler m_AfterLayerDrawDelegate;
        /// <summary>
        /// m_dwCookie starts at 0 and is not read or changed anywhere else in this class.
        /// </summary>
        public int m_dwCookie;

        public void MouseDown(short Button, short Shift, int X, int Y)
        {
            // Checking for null first keeps a callback with no handler from throwing a
            // NullReferenceException; the same guard appears in each forwarding method.
            if (m_MouseDownDelegate != null)
            {
                m_MouseDownDelegate(Button, Shift, X, Y);
            }
        }

        public void MouseMove(short Button, short Shift, int X, int Y)
        {
            if (m_MouseMoveDelegate != null)
            {
                m_MouseMoveDelegate(Button, Shift, X, Y);
            }
        }

        public void MouseUp(short Button, short Shift, int X, int Y)
        {
            if (m_MouseUpDelegate != null)
            {
                m_MouseUpDelegate(Button, Shift, X, Y);
            }
        }

        /// <summary>
        /// The device-context handle is carried as an int.
        /// </summary>
        public void BeforeLayerDraw(short layerNumber, int drawingHDC)
        {
            if (m_BeforeLayerDrawDelegate != null)
            {
                m_BeforeLayerDrawDelegate(layerNumber, drawingHDC);
            }
        }

        public void AfterLayerDraw(short layerNumber, int drawingHDC)
        {
            if (m_AfterLayerDrawDelegate != null)
            {
                m_AfterLayerDrawDelegate(layerNumber, drawingHDC);
            }
        }

        /// <summary>
        /// Every field starts empty, so a new helper ignores all callbacks until a delegate is
        /// assigned.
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
