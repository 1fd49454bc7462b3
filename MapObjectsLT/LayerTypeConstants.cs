/*
 * Layer kinds, moMapLayer 0 and moImageLayer 1, read and set through _MapLayer.LayerType.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("80C669B0-E70A-11CF-98A0-00805F7CED21")]
    public enum LayerTypeConstants
    {
        moMapLayer,
        moImageLayer
    }
}
