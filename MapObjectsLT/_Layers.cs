using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// _LayersClass implements the layer collection through this interface as well as Layers.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _Layers : Layers
    {
    }
}
