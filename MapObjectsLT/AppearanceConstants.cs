/*
 * Two appearance choices, numbered by default: moFlat is 0 and mo3D is 1.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("AA784841-4E16-11D0-8AAF-00805F0C9E07")]
    public enum AppearanceConstants
    {
        moFlat,
        mo3D
    }
}
