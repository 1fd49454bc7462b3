/*
 * MapClass is the creatable, licensed map control object: its methods and properties come from
 * _DMap and its five events from _DMapEvents_Event. Calls such as CenterAt, Pan, Refresh and
 * ExportMap go out to the component by dispatch id. Events come back through _DMapEvents, and
 * _DMapEvents_Event pairs that interface with _DMapEvents_SinkHelper, which holds the attached
 * handlers. Extent, TrackingRectangle and FullExtent exchange Rectangle objects, while ToMapPoint
 * and ToMapDistance take control values as float.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// ComSourceInterfaces names _DMapEvents as the event source, with a double-null-terminated
    /// list of interface names.
    /// </summary>
    [ComSourceInterfaces("MapObjectsLT._DMapEvents\x0000\x0000"), Guid("64925803-D0EE-11CF-989B-00805F7CED21"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), DefaultMember("_Layers")]
    [ComImport]
    public class MapClass : _DMap, Map, _DMapEvents_Event
    {
        /// <summary>
        /// CenterAt takes x and y as double, the same type ToMapDistance returns. The control
        /// positions passed to ToMapPoint are float instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern void CenterAt(double x, double y);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        public virtual extern void Pan();

        /// <summary>
        /// Dispatch id -550 is the standard refresh id, so COM hosts see this as the stock Refresh
        /// method.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-550)]
        public virtual extern void Refresh();

        /// <summary>
        /// Takes control coordinates as float and returns the map point as a late-bound IDispatch
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object ToMapPoint(float x, float y);

        /// <summary>
        /// The result comes back as an untyped IDispatch object, not as the Rectangle interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object TrackRectangle();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        public virtual extern void PrintMap([MarshalAs(UnmanagedType.BStr)] string docName, [MarshalAs(UnmanagedType.BStr)] string outputFile, bool landscape);

        /// <summary>
        /// ToMapDistance turns a single float length into a double, while ToMapPoint turns a pair
        /// of coordinates into a point object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern double ToMapDistance(float distance);

        /// <summary>
        /// numTimes is a short, so a flash count above 32767 cannot be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        public virtual extern void FlashShape([MarshalAs(UnmanagedType.IDispatch)] object Shape, short numTimes);

        /// <summary>
        /// exportType is a short, so an ExportMapConstants value must be cast when it is passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern void ExportMap(short exportType, [MarshalAs(UnmanagedType.BStr)] string outputFile, double scaleFactor);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern void RefreshLayer(short index);

        /// <summary>
        /// Both the shape and the symbol go as untyped IDispatch objects, so nothing at compile
        /// time stops them being passed in the wrong order.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
        public virtual extern void DrawShape([MarshalAs(UnmanagedType.IDispatch)] object Shape, [MarshalAs(UnmanagedType.IDispatch)] object Symbol);

        /// <summary>
        /// Dispatch id -552 is the standard AboutBox id.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void AboutBox();

        /// <summary>
        /// The pointer value is a MousePointerConstants member rather than a raw number.
        /// </summary>
        [DispId(503), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: ComAliasName("MapObjectsLT.MousePointerConstants")]
        public virtual extern MousePointerConstants get_MousePointer();

        [SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(503)]
        public virtual extern void set_MousePointer([ComAliasName("MapObjectsLT.MousePointerConstants")] MousePointerConstants pnewValue);

        /// <summary>
        /// set_Layers at the same dispatch id puts a whole Layers object, marshalled as an
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern Layers get_Layers();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5), SpecialName]
        public virtual extern void set_Layers([MarshalAs(UnmanagedType.Interface)] Layers pLayers);

        /// <summary>
        /// TrackingRectangle carries a typed Rectangle at id 6. TrackRectangle above returns an
        /// untyped object at id 10.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        public virtual extern Rectangle get_TrackingRectangle();

        [DispId(6), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_TrackingRectangle([MarshalAs(UnmanagedType.Interface)] Rectangle pRect);

        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern Rectangle get_Extent();

        [DispId(1), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_Extent([MarshalAs(UnmanagedType.Interface)] Rectangle pRect);

        /// <summary>
        /// FullExtent is read-only in this class because there is no set_FullExtent.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern Rectangle get_FullExtent();

        /// <summary>
        /// The five events of _DMapEvents_Event, raised by the component through _DMapEvents.
        /// </summary>
        public virtual extern event _DMapEvents_MouseDownEventHandler MouseDown;

        /// <summary>
        /// Like MouseDown and MouseUp, this event is added and removed through _DMapEvents_Event.
        /// The sink calls a handler only once one is attached.
        /// </summary>
        public virtual extern event _DMapEvents_MouseMoveEventHandler MouseMove;

        public virtual extern event _DMapEvents_MouseUpEventHandler MouseUp;

        /// <summary>
        /// BeforeLayerDraw and AfterLayerDraw arrive at _DMapEvents ids 2 and 3 with a short layer
        /// number and an int device-context handle.
        /// </summary>
        public virtual extern event _DMapEvents_BeforeLayerDrawEventHandler BeforeLayerDraw;

        public virtual extern event _DMapEvents_AfterLayerDrawEventHandler AfterLayerDraw;
    }
}
