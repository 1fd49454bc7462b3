/*
 * Declares the dispatch interface of one map layer, mostly as get_/set_ pairs that share a
 * dispatch id, plus search and maintenance methods. Object-valued properties such as Shapes,
 * Symbol, SelectionSymbol and TipFields cross as IDispatch pointers. Flags travel as bool, and Tag
 * and TextField travel as int.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), DefaultMember("Symbol"), Guid("DD0277B9-D0EF-11CF-989B-00805F7CED21")]
    public interface _MapLayer
    {
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Name();

        [DispId(0), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_Name([MarshalAs(UnmanagedType.BStr)] string pnewValue);

        /// <summary>
        /// The Shapes getter and setter share id 1, and the value is any IDispatch object, since
        /// the interface names no narrower type.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_Shapes();

        [SpecialName, DispId(1), MethodImpl(MethodImplOptions.InternalCall)]
        void set_Shapes([MarshalAs(UnmanagedType.IDispatch)] object pnewValue);

        /// <summary>
        /// Symbol's setter is declared before its getter, but both use id 2, and declaration order
        /// does not change the dispatch id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void set_Symbol([MarshalAs(UnmanagedType.IDispatch)] object pnewValue);

        [DispId(2), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_Symbol();

        /// <summary>
        /// LayerType is typed as LayerTypeConstants, so 0 means moMapLayer and 1 means
        /// moImageLayer.
        /// </summary>
        [DispId(3), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        [return: ComAliasName("MapObjectsLT.LayerTypeConstants")]
        LayerTypeConstants get_LayerType();

        [DispId(3), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_LayerType([ComAliasName("MapObjectsLT.LayerTypeConstants")] LayerTypeConstants pnewValue);

        /// <summary>
        /// Visible and Selectable are separate bool flags at ids 4 and 5, and setting one does not
        /// touch the other here.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        bool get_Visible();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(4), SpecialName]
        void set_Visible(bool pnewValue);

        [DispId(5), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        bool get_Selectable();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(5), SpecialName]
        void set_Selectable(bool pnewValue);

        /// <summary>
        /// SelectionSymbol at id 6 is an IDispatch object, kept apart from Symbol at id 2.
        /// </summary>
        [DispId(6), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_SelectionSymbol();

        [DispId(6), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_SelectionSymbol([MarshalAs(UnmanagedType.IDispatch)] object pnewValue);

        /// <summary>
        /// _NewEnum has only a getter and returns an IUnknown pointer rather than IDispatch.
        /// </summary>
        [DispId(-513), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object get__NewEnum();

        /// <summary>
        /// Tag holds a plain int at id 7, and no other member of this interface reads it.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        int get_Tag();

        [DispId(7), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_Tag(int pnewValue);

        [SpecialName, DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        bool get_ShowTips();

        [DispId(8), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_ShowTips(bool pnewValue);

        /// <summary>
        /// TipFields at id 9 is an IDispatch object that sits beside the ShowTips flag at id 8.
        /// </summary>
        [DispId(9), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_TipFields();

        [SpecialName, DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        void set_TipFields([MarshalAs(UnmanagedType.IDispatch)] object pnewValue);

        /// <summary>
        /// TextField is an int at id 10, separate from the ShowLabels flag at id 12.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10), SpecialName]
        int get_TextField();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(10), SpecialName]
        void set_TextField(int pnewValue);

        [DispId(11), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object get_LabelExpression();

        [MethodImpl(MethodImplOptions.InternalCall), DispId(11), SpecialName]
        void set_LabelExpression([MarshalAs(UnmanagedType.BStr)] string pnewValue);

        [DispId(12), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        bool get_ShowLabels();

        [DispId(12), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_ShowLabels(bool pnewValue);

        /// <summary>
        /// MaximumZoom and MinimumZoom are doubles at ids 13 and 14, and the interface itself does
        /// not require one to be above the other.
        /// </summary>
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        double get_MaximumZoom();

        [DispId(13), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        void set_MaximumZoom(double pnewValue);

        [DispId(14), SpecialName, MethodImpl(MethodImplOptions.InternalCall)]
        double get_MinimumZoom();

        [DispId(14), MethodImpl(MethodImplOptions.InternalCall), SpecialName]
        void set_MinimumZoom(double pnewValue);

        /// <summary>
        /// AboutBox uses -552, the same standard id as on _DMap.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
        void AboutBox();

        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        void Refresh();

        /// <summary>
        /// FieldName is indexed by a short, so both the getter and the setter at id 16 take the
        /// index first.
        /// </summary>
        [DispId(16), MethodImpl(MethodImplOptions.InternalCall)]
        string get_FieldName([ComAliasName("StdType.short")] short index);

        [MethodImpl(MethodImplOptions.InternalCall), DispId(16), SpecialName]
        void set_FieldName([ComAliasName("StdType.short")] short index, [MarshalAs(UnmanagedType.BStr)] string pnewValue);

        /// <summary>
        /// Identify is hidden from browsers; it takes a point object and a double search tolerance
        /// and returns an IDispatch result.
        /// </summary>
        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall), DispId(17)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Identify([MarshalAs(UnmanagedType.IDispatch)] object Point, double searchTol);

        /// <summary>
        /// Find passes the expression as a BSTR and returns an IDispatch result, while FindNext at
        /// id 19 takes no argument.
        /// </summary>
        [DispId(18), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Find([MarshalAs(UnmanagedType.BStr)] string expression);

        [DispId(19), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object FindNext();
    }
}
