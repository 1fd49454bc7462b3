/*
 * Point marker shapes numbered 0 to 4, with moTrueTypeMarker last at 4.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("5F4833D2-D10F-11CF-989B-00805F7CED21")]
    public enum MarkerStyleConstants
    {
        moCircleMarker,
        moSquareMarker,
        moTriangleMarker,
        moCrossMarker,
        moTrueTypeMarker
    }
}
