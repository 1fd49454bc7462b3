/*
 * Declares the dispatch interface of a renderer that keeps an indexed list of symbols and values
 * whose size is Count. Each indexed property is a get_/set_ pair sharing one dispatch id, and the
 * setter takes the short index before the new value. RampColors and SizeSymbols each take one
 * start value and one end value in a single call rather than working per index. Import names a
 * file through clrFile and reports its outcome as a bool.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("DD0277A2-D0EF-11CF-989B-00805F7CED21"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _ClassBreaksRenderer
    {
        /// <summary>
        /// The SymbolType getter and setter share dispatch id 0.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: ComAliasName("MapObjectsLT.SymbolTypeConstants")]
        SymbolTypeConstants get_SymbolType(short index);

        [DispId(0), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_SymbolType(short index, [ComAliasName("MapObjectsLT.SymbolTypeConstants")] SymbolTypeConstants pnewValue);

        /// <summary>
        /// The Count getter and setter share dispatch id 2.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        int get_Count();

        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(2)]
        void set_Count(int pnewValue);

        /// <summary>
        /// Colors arrive as uint values packed as in ColorConstants, so moRed is passed as 255 and
        /// moBlue as 0xFF0000.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void RampColors([ComAliasName("StdType.OLE_COLOR")] uint startColor, [ComAliasName("StdType.OLE_COLOR")] uint endColor);

        [DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        void SizeSymbols(short startSize, short endSize);

        /// <summary>
        /// The file name crosses as a BSTR, and the bool return is the only sign of whether the
        /// import worked.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall)]
        bool Import([MarshalAs(UnmanagedType.BStr)] string clrFile);

        /// <summary>
        /// The Symbol getter and setter share id 7 and are hidden from type-library browsers; the
        /// symbol crosses as an IDispatch pointer.
        /// </summary>
        [DispId(7), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_Symbol(short index);

        [DispId(7), TypeLibFunc(TypeLibFuncFlags.FHidden), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        [param: MarshalAs(UnmanagedType.IDispatch)]
        void set_Symbol(short index, [MarshalAs(UnmanagedType.IDispatch)] object pobjOLE);

        /// <summary>
        /// LowerValue and UpperValue, at ids 8 and 9, are read and written per short index, like
        /// Symbol.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        [return: ComAliasName("StdType.OLE_COLOR")]
        uint get_LowerValue(short index);

        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(8)]
        void set_LowerValue(short index, [ComAliasName("StdType.OLE_COLOR")] uint pnewValue);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        [return: ComAliasName("StdType.OLE_COLOR")]
        uint get_UpperValue(short index);

        [DispId(9), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_UpperValue(short index, [ComAliasName("StdType.OLE_COLOR")] uint pnewValue);

        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string _Item(int index);
    }
}
