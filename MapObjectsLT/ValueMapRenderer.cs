using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    /// <summary>
    /// The coclass interface of ValueMapRendererClass; its members come through _ValueMapRenderer.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public interface ValueMapRenderer : _ValueMapRenderer
    {
    }
}
