using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// _RectangleClass implements the rectangle through this interface as well as Rectangle.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _Rectangle : Rectangle
    {
    }
}
