using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// A feature's geometry as returned by a layer's Find and passed to DrawShape. It is an
    /// IDispatch interface, so its members are reached late-bound.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Shape
    {
    }
}
