using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// _RectangleClass implements the rectangle through this interface as well as Rectangle.
    /// </summary>
    [InterfaceType((short) 2)]
    public interface _Rectangle : Rectangle
    {
    }
}
