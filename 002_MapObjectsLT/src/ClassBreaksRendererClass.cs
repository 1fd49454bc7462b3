using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [TypeLibType((short) 2), Guid("BCFD68B1-E3E3-11CF-989F-00805F7CED21"), ClassInterface(ClassInterfaceType.None)]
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
    }
}
