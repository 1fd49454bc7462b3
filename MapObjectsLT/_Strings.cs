/*
 * Declares the string list's dispatch interface, which StringsClass implements. Count is a
 * get_/set_ pair at id 1, and Add returns the component's bool. Items come back as BSTRs through
 * Item at id 2 or through the _Item indexer at id 0, and both are keyed by a VARIANT index.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("DD0277BF-D0EF-11CF-989B-00805F7CED21"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _Strings
    {
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        int get_Count();

        [DispId(1), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_Count(int pnewValue);

        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string Item([MarshalAs(UnmanagedType.Struct)] object Item);

        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        bool Add([MarshalAs(UnmanagedType.BStr)] string @string);

        /// <summary>
        /// Clear at id 4 takes no arguments and returns nothing.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void Clear();
        /// <summary>
        /// The indexer named _Item is the default property.
        /// </summary>
        [DispId(0), IndexerName("_Item")]
        string this[[MarshalAs(UnmanagedType.Struct)] object Item] { [return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
