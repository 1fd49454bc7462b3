/*
 * Combines the map's method interface _DMap with its event interface, so one reference can both
 * call the map and subscribe to its events.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("DD02779E-D0EF-11CF-989B-00805F7CED21"), CoClass(typeof (MapClass)), DefaultMember("Layers")]
    public interface Map : _DMap, _DMapEvents_Event
    {
    }
}
