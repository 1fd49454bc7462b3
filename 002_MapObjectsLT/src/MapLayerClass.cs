using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [ClassInterface(ClassInterfaceType.None), TypeLibType((short) 2), Guid("DD0277BB-D0EF-11CF-989B-00805F7CED21")]
    [ComImport]
    public class MapLayerClass : _MapLayer, MapLayer
    {
        /// <summary>
        /// Only Identify, Find and FindNext are declared here; the other layer members come through
        /// _MapLayer.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Identify([MarshalAs(UnmanagedType.IDispatch)] object Point, double searchTol);

        /// <summary>
        /// The filter expression is sent as a BSTR, and the result comes back as an untyped
        /// IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(18)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Find([MarshalAs(UnmanagedType.BStr)] string expression);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(19)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object FindNext();
    }
}
