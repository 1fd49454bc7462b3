/*
 * Names the alignment choices as numbered constants starting at 1, so no member has the value 0.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("A8DB6311-372F-11D0-8AA6-00805F0C9E07")]
    public enum AlignmentConstants
    {
        moAlignTop = 1,
        moAlignBottom = 2,
        moAlignLeft = 3,
        moAlignRight = 4,
        moAlignCenter = 5,
        moAlignBaseline = 6
    }
}
