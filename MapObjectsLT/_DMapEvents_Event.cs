/*
 * Presents each map callback as a .NET event that carries the dispatch id of the matching
 * _DMapEvents method, so the two stay paired by number rather than by name.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComEventInterface(typeof (_DMapEvents), typeof (_DMapEvents_SinkHelper))]
    public interface _DMapEvents_Event
    {
        [DispId(-605)]
        event _DMapEvents_MouseDownEventHandler MouseDown;

        [DispId(-606)]
        event _DMapEvents_MouseMoveEventHandler MouseMove;

        [DispId(-607)]
        event _DMapEvents_MouseUpEventHandler MouseUp;

        [DispId(2)]
        event _DMapEvents_BeforeLayerDrawEventHandler BeforeLayerDraw;

        [DispId(3)]
        event _DMapEvents_AfterLayerDrawEventHandler AfterLayerDraw;
    }
}
