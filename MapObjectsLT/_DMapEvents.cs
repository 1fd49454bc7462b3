/*
 * Lists the callbacks the map raises, as a hidden dual source interface. There are three mouse
 * events carrying button, shift state and an integer position, plus a pair that brackets each
 * layer's drawing. _DMapEvents_SinkHelper implements these methods, and _DMapEvents_Event
 * republishes the same ids as .NET events.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [ComConversionLoss, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), Guid("D72E70E1-CB43-11D0-98C3-00805F0C9C53")]
    public interface _DMapEvents
    {
        /// <summary>
        /// These mouse events use dispatch ids -605, -606 and -607, which are the standard mouse
        /// event ids.
        /// </summary>
        [DispId(-605), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseDown([In] short Button, [In] short Shift, [In] int X, [In] int Y);

        [DispId(-606), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseMove([In] short Button, [In] short Shift, [In] int X, [In] int Y);

        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-607)]
        void MouseUp([In] short Button, [In] short Shift, [In] int X, [In] int Y);

        /// <summary>
        /// BeforeLayerDraw at id 2 and AfterLayerDraw at id 3 give the same pair of values: the
        /// layer number as a short and the drawing device context as an int.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void BeforeLayerDraw([In] short layerNumber, int drawingHDC);

        [TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void AfterLayerDraw([In] short layerNumber, int drawingHDC);
    }
}
