using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// The coclass interface of ValueMapRendererClass; its members come through _ValueMapRenderer.
    /// </summary>
    [TypeLibType((short) 2)]
    public interface ValueMapRenderer : _ValueMapRenderer
    {
    }
}
