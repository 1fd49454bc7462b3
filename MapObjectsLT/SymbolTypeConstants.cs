/*
 * Symbol kinds numbered 0 to 2 for points, lines and fills, read and set through
 * _ClassBreaksRenderer.SymbolType.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("443C4EF0-D8CD-11CF-989C-00805F7CED21")]
    public enum SymbolTypeConstants
    {
        moPointSymbol,
        moLineSymbol,
        moFillSymbol
    }
}
