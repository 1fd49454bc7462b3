/*
 * Declares the imported component behind Strings. Every member is extern and runs in the
 * component, reached through its dispatch id. ClassInterface None means .NET adds no class
 * interface of its own beyond _Strings and Strings. Item at dispatch id 2 and the _Item indexer at
 * id 0 both take a VARIANT index and return a BSTR as a string.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("DD0277BD-D0EF-11CF-989B-00805F7CED21"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class StringsClass : _Strings, Strings
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string Item([MarshalAs(UnmanagedType.Struct)] object Item);

        /// <summary>
        /// Add sends the string as a BSTR and returns the component's bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        public virtual extern bool Add([MarshalAs(UnmanagedType.BStr)] string @string);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void Clear();

        /// <summary>
        /// The indexer named _Item is the default property, so indexing a Strings instance calls it.
        /// </summary>
        [DispId(0), IndexerName("_Item")]
        public virtual extern string this[[MarshalAs(UnmanagedType.Struct)] object Item]
        {
            [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// get_Count and set_Count share dispatch id 1 and together form the Count property that
        /// _Strings declares.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        public virtual extern int get_Count();

        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_Count(int pnewValue);
    }
}
