/*
 * MapLayerClass is the creatable COM class for one map layer, and its extern members are forwarded
 * by the runtime to the component by dispatch id. Most members are property gets and puts paired
 * on one id, covering the layer's name, shapes, symbols, visibility, selection, tips, labels and
 * zoom limits. Find and FindNext search the layer, Identify takes a point and a tolerance, and
 * FieldName is indexed by a short. Shapes, symbols and search results cross as untyped IDispatch
 * objects, so callers cast them to the interface they expect.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// The class id here differs from both the MapLayer and _MapLayer Guids. Creating the class
    /// asks COM for an object of this class id, and ClassInterface None adds no class interface of
    /// its own.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("DD0277BB-D0EF-11CF-989B-00805F7CED21")]
    [ComImport]
    public class MapLayerClass : _MapLayer, MapLayer
    {
        /// <summary>
        /// Identify, Find and FindNext come first; every other _MapLayer member follows below, as
        /// a class must declare each member of its interfaces.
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

        /// <summary>
        /// FindNext takes no argument, so whatever it continues from is held by the component
        /// between calls rather than passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(19)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object FindNext();

        [DispId(0), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Name();

        [DispId(0), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_Name([MarshalAs(UnmanagedType.BStr)] string pnewValue);

        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object get_Shapes();

        [SpecialName, DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_Shapes([MarshalAs(UnmanagedType.IDispatch)] object pnewValue);

        /// <summary>
        /// The put is declared before the get here. On a dispinterface the order does not matter,
        /// because each call is bound by dispatch id 2.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern void set_Symbol([MarshalAs(UnmanagedType.IDispatch)] object pnewValue);

        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object get_Symbol();

        /// <summary>
        /// LayerType is a LayerTypeConstants value that can be both read and written.
        /// </summary>
        [DispId(3), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: ComAliasName("MapObjectsLT.LayerTypeConstants")]
        public virtual extern LayerTypeConstants get_LayerType();

        [DispId(3), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_LayerType([ComAliasName("MapObjectsLT.LayerTypeConstants")] LayerTypeConstants pnewValue);

        /// <summary>
        /// Visible and Selectable are plain bool flags read and written through ids 4 and 5.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        public virtual extern bool get_Visible();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4), SpecialName]
        public virtual extern void set_Visible(bool pnewValue);

        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        public virtual extern bool get_Selectable();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5), SpecialName]
        public virtual extern void set_Selectable(bool pnewValue);

        /// <summary>
        /// SelectionSymbol is a symbol object separate from Symbol, at id 6 instead of 2, and it is
        /// exchanged as IDispatch.
        /// </summary>
        [DispId(6), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object get_SelectionSymbol();

        [DispId(6), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_SelectionSymbol([MarshalAs(UnmanagedType.IDispatch)] object pnewValue);

        /// <summary>
        /// The result is a bare IUnknown, so a caller must query it for an enumerator interface
        /// before use. There is no setter.
        /// </summary>
        [DispId(-513), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object get__NewEnum();

        /// <summary>
        /// Tag has its own get and put at id 7.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        public virtual extern int get_Tag();

        [DispId(7), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_Tag(int pnewValue);

        /// <summary>
        /// ShowTips is a bool, and TipFields at id 9 is an IDispatch object passed in both
        /// directions.
        /// </summary>
        [SpecialName, DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern bool get_ShowTips();

        [DispId(8), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_ShowTips(bool pnewValue);

        [DispId(9), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object get_TipFields();

        [SpecialName, DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_TipFields([MarshalAs(UnmanagedType.IDispatch)] object pnewValue);

        /// <summary>
        /// TextField is an int at id 10. FieldName further down is a string looked up by a short
        /// index.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10), SpecialName]
        public virtual extern int get_TextField();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10), SpecialName]
        public virtual extern void set_TextField(int pnewValue);

        /// <summary>
        /// Code that needs the expression text later has to keep its own copy of the string it
        /// passed to set_LabelExpression.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object get_LabelExpression();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11), SpecialName]
        public virtual extern void set_LabelExpression([MarshalAs(UnmanagedType.BStr)] string pnewValue);

        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        public virtual extern bool get_ShowLabels();

        [DispId(12), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_ShowLabels(bool pnewValue);

        [SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        public virtual extern double get_MaximumZoom();

        [DispId(13), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void set_MaximumZoom(double pnewValue);

        [DispId(14), SpecialName, MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern double get_MinimumZoom();

        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        public virtual extern void set_MinimumZoom(double pnewValue);

        /// <summary>
        /// AboutBox uses the same standard id -552 as the map's AboutBox.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();

        /// <summary>
        /// Layer Refresh is at id 15, not at the standard id -550 that the map's Refresh uses.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Refresh();

        /// <summary>
        /// FieldName is read and written through id 16. The put takes the short index first and the
        /// new name second.
        /// </summary>
        [DispId(16), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern string get_FieldName([ComAliasName("StdType.short")] short index);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16), SpecialName]
        public virtual extern void set_FieldName([ComAliasName("StdType.short")] short index, [MarshalAs(UnmanagedType.BStr)] string pnewValue);
    }
}
