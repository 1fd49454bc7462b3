/*
 * Export targets numbered 0 to 3, which _DMap.ExportMap receives as a short.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("6D936120-EC86-11CF-98A2-00805F7CED21")]
    public enum ExportMapConstants
    {
        moExportEMF,
        moExportBMP,
        moExportClipboardEMF,
        moExportClipboardBMP
    }
}
