/*
 * Creatable name for _MapLayer, tied to MapLayerClass by CoClass, with Symbol as its default
 * member.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("DD0277BA-D0EF-11CF-989B-00805F7CED21"), CoClass(typeof (MapLayerClass)), DefaultMember("Symbol")]
    public interface MapLayer : _MapLayer
    {
    }
}
