using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// Strings uses the same GUID as StringsClass, whereas _Strings has a different one.
    /// </summary>
    [Guid("DD0277BD-D0EF-11CF-989B-00805F7CED21"), CoClass(typeof (StringsClass)), TypeLibType(TypeLibTypeFlags.FCanCreate), DefaultMember("_Item")]
    public interface Strings : _Strings
    {
    }
}
