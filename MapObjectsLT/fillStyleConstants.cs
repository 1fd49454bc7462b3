/*
 * Fill patterns numbered 0 to 10. moSolidFill is 0 and moTransparentFill is 1, so a
 * zero-initialized value means a solid fill.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("5F4833D3-D10F-11CF-989B-00805F7CED21")]
    public enum FillStyleConstants
    {
        moSolidFill,
        moTransparentFill,
        moHorizontalFill,
        moVerticalFill,
        moUpwardDiagonalFill,
        moDownwardDiagonalFill,
        moCrossFill,
        moDiagonalCrossFill,
        moLightGrayFill,
        moGrayFill,
        moDarkGrayFill
    }
}
