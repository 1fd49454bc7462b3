/*
 * Declares a map's layer collection as a dispatch interface, so every call reaches the component
 * by its DispId. Layers are fetched through Item or the default _Item indexer. Both take an index
 * marshaled as a VARIANT and return an IDispatch object, while Remove and the move calls take a
 * short position.
 */
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("DD0277B8-D0EF-11CF-989B-00805F7CED21"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport]
    public interface Layers
    {
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item([MarshalAs(UnmanagedType.Struct)] object index);

        /// <summary>
        /// Add passes the layer as an IDispatch pointer and returns the component's bool result.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        bool Add([MarshalAs(UnmanagedType.IDispatch)] object layer);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void Remove(short index);

        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Clear();

        /// <summary>
        /// MoveTo names both the source and the target position, while MoveToTop and MoveToBottom
        /// take only the position of the layer to move.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MoveTo(short fromIndex, short toIndex);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void MoveToTop(short index);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void MoveToBottom(short index);
        /// <summary>
        /// This indexer, named _Item, is the default property used for collection access.
        /// </summary>
        [DispId(0), IndexerName("_Item")]
        object this[[MarshalAs(UnmanagedType.Struct)] object Item] { [return: MarshalAs(UnmanagedType.IDispatch)] get; }
    }
}
