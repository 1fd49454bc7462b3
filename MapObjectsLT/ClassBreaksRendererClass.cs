/*
 * ClassBreaksRendererClass is the creatable COM class behind the ClassBreaksRenderer interface,
 * and every member is an extern call that the runtime forwards to the component by the dispatch id
 * on it. The per-break properties SymbolType, Symbol, LowerValue and UpperValue take a short break
 * index. Count, RampColors, SizeSymbols and Import act on the renderer as a whole. The get and put
 * of one property share a dispatch id and differ only in the kind of call made.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// ComImport with this Guid as the class id means that creating the class asks COM for a new
    /// component object. ClassInterface None adds no class interface of its own, so only
    /// _ClassBreaksRenderer and ClassBreaksRenderer are exposed.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("BCFD68B1-E3E3-11CF-989F-00805F7CED21"), ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class ClassBreaksRendererClass : _ClassBreaksRenderer, ClassBreaksRenderer
    {
        /// <summary>
        /// This takes the same dispatch id as the hidden Symbol accessor on _ClassBreaksRenderer,
        /// so both reach the same per-break symbol.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7), SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object get_Symbol(short index);

        /// <summary>
        /// The colours are OLE_COLOR values passed as uint, so ColorConstants members need a cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        public virtual extern void RampColors([ComAliasName("StdType.OLE_COLOR")] uint startColor, [ComAliasName("StdType.OLE_COLOR")] uint endColor);

        /// <summary>
        /// Sizes are short, so values above 32767 cannot be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        public virtual extern void SizeSymbols(short startSize, short endSize);

        [DispId(0), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: ComAliasName("MapObjectsLT.SymbolTypeConstants")]
        public virtual extern SymbolTypeConstants get_SymbolType(short index);

        [DispId(0), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_SymbolType(short index, [ComAliasName("MapObjectsLT.SymbolTypeConstants")] SymbolTypeConstants pnewValue);

        /// <summary>
        /// Count is an int, but the per-break members take a short index, so no break index above
        /// 32767 can be passed to them.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int get_Count();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(2)]
        public virtual extern void set_Count(int pnewValue);

        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool Import([MarshalAs(UnmanagedType.BStr)] string clrFile);

        [DispId(7), TypeLibFunc(TypeLibFuncFlags.FHidden), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_Symbol(short index, [MarshalAs(UnmanagedType.IDispatch)] object pobjOLE);

        /// <summary>
        /// On the indexed puts of LowerValue and UpperValue, the break index comes first and the
        /// new value second, the usual shape of an indexed property put.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: ComAliasName("StdType.OLE_COLOR")]
        public virtual extern uint get_LowerValue(short index);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(8)]
        public virtual extern void set_LowerValue(short index, [ComAliasName("StdType.OLE_COLOR")] uint pnewValue);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        [return: ComAliasName("StdType.OLE_COLOR")]
        public virtual extern uint get_UpperValue(short index);

        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_UpperValue(short index, [ComAliasName("StdType.OLE_COLOR")] uint pnewValue);

        /// <summary>
        /// This hidden member takes an int index, not a short like the per-break members.
        /// </summary>
        [DispId(-4), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string _Item(int index);
    }
}
