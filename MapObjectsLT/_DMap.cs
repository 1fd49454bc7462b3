/*
 * Declares the calls the map control answers, all dispatched through IDispatch by id. These are
 * properties written as get_/set_ pairs that share an id, plus drawing, navigation and output
 * methods. Layers, TrackingRectangle and Extent pass interface pointers in both directions.
 * FullExtent has only a getter, so it can be read but not assigned.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("E47E62C0-CB25-11D0-98C3-00805F0C9C53"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DMap
    {
        [DispId(503), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        [return: ComAliasName("MapObjectsLT.MousePointerConstants")]
        MousePointerConstants get_MousePointer();

        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(503)]
        void set_MousePointer([ComAliasName("MapObjectsLT.MousePointerConstants")] MousePointerConstants pnewValue);

        /// <summary>
        /// The Layers getter and setter share id 5, and the setter marshals the collection as an
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        Layers get_Layers();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(5), SpecialName]
        void set_Layers([MarshalAs(UnmanagedType.Interface)] Layers pLayers);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        Rectangle get_TrackingRectangle();

        [DispId(6), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_TrackingRectangle([MarshalAs(UnmanagedType.Interface)] Rectangle pRect);

        /// <summary>
        /// Extent is the map area shown; FullExtent is the area that holds every layer.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        Rectangle get_Extent();

        [DispId(1), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_Extent([MarshalAs(UnmanagedType.Interface)] Rectangle pRect);

        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        Rectangle get_FullExtent();

        /// <summary>
        /// CenterAt takes its position as two doubles, whereas ToMapPoint and ToMapDistance take
        /// float inputs and give back a point object or a double.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        void CenterAt(double x, double y);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        void Pan();

        /// <summary>
        /// Refresh uses -550 and AboutBox uses -552, the standard dispatch ids for those control
        /// members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-550)]
        void Refresh();

        [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object ToMapPoint(float x, float y);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object TrackRectangle();

        /// <summary>
        /// The document name and output file cross as BSTRs, and landscape picks the page
        /// orientation as a bool.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall)]
        void PrintMap([MarshalAs(UnmanagedType.BStr)] string docName, [MarshalAs(UnmanagedType.BStr)] string outputFile, bool landscape);

        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        double ToMapDistance(float distance);

        [DispId(13), MethodImpl(MethodImplOptions.InternalCall)]
        void FlashShape([MarshalAs(UnmanagedType.IDispatch)] object Shape, short numTimes);

        /// <summary>
        /// exportType is a short holding an ExportMapConstants value, for example 1 for
        /// moExportBMP, so the enum must be cast when calling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        void ExportMap([ComAliasName("MapObjectsLT.ExportMapConstants")] short exportType, [MarshalAs(UnmanagedType.BStr)] string outputFile, double scaleFactor);

        /// <summary>
        /// RefreshLayer takes a short layer position, the same index type that Layers.Remove and
        /// the move calls use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        void RefreshLayer(short index);

        /// <summary>
        /// Shape and Symbol go as IDispatch pointers, and the call returns nothing.
        /// </summary>
        [DispId(16), MethodImpl(MethodImplOptions.InternalCall)]
        void DrawShape([MarshalAs(UnmanagedType.IDispatch)] object Shape, [MarshalAs(UnmanagedType.IDispatch)] object Symbol);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        void AboutBox();
    }
}
