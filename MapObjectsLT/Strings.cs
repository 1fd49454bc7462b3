using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// Strings carries the GUID of its default interface _Strings, so a cast to it asks the
    /// component for that interface; StringsClass has its own class id.
    /// </summary>
    [Guid("DD0277BF-D0EF-11CF-989B-00805F7CED21"), CoClass(typeof (StringsClass)), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("_Item")]
    public interface Strings : _Strings
    {
    }
}
