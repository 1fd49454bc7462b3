using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// _Item has dispatch id 0, so indexing a Strings instance calls _Item.
    /// </summary>
    [Guid("DD0277BD-D0EF-11CF-989B-00805F7CED21"), DefaultMember("_Item"), TypeLibType((short) 2), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class StringsClass : _Strings, Strings
    {
        /// <summary>
        /// The index is marshalled as a VARIANT, so it can be either a number or a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Item([MarshalAs(UnmanagedType.Struct)] object Item);

        /// <summary>
        /// Returns a bool result from the component, not an index.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern bool Add([MarshalAs(UnmanagedType.BStr)] string @string);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void Clear();

        /// <summary>
        /// TypeLibFunc 0x40 hides this member from type browsers, but it stays callable.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40), DispId(0)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string _Item([MarshalAs(UnmanagedType.Struct)] object Item);
    }
}
