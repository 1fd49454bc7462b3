/*
 * Exposes three late-bound operations on a map rectangle at dispatch ids 8, 9 and 10. The same
 * interface type is what _DMap hands out and accepts for Extent, FullExtent and TrackingRectangle.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("DD0277B2-D0EF-11CF-989B-00805F7CED21")]
    [ComImport]
    public interface Rectangle
    {
        /// <summary>
        /// Inset and Offset both take a pair of x and y deltas as doubles.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void Inset(double deltaX, double deltaY);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void Offset(double deltaX, double deltaY);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        void ScaleRectangle(double percentage);
    }
}
