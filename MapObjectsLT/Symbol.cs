using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// How a layer or a drawn shape looks. Color is an OLE_COLOR (0x00BBGGRR, as ColorConstants)
    /// and Style a MarkerStyleConstants value for points.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Symbol
    {
        [ComAliasName("StdType.OLE_COLOR")]
        uint Color { get; set; }

        short Style { get; set; }
    }
}
