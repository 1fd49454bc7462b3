using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// A location in map units as returned by ToMapPoint and passed to Identify. It is an IDispatch
    /// interface, so its members are reached late-bound.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Point
    {
    }
}
