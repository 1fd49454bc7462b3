/*
 * Line dash patterns numbered from 0 for a solid line through 4 for dash-dot-dot.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("5F4833D1-D10F-11CF-989B-00805F7CED21")]
    public enum LineStyleConstants
    {
        moSolidLine,
        moDashLine,
        moDotLine,
        moDashDotLine,
        moDashDotDotLine
    }
}
