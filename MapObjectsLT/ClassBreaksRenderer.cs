/*
 * Gives the renderer's dispatch interface a creatable name whose CoClass attribute points at
 * ClassBreaksRendererClass, with Symbol as its default member.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("Symbol"), Guid("DD0277A2-D0EF-11CF-989B-00805F7CED21")]
    [CoClass(typeof (ClassBreaksRendererClass))]
    public interface ClassBreaksRenderer : _ClassBreaksRenderer
    {
    }
}
