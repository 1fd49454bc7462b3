namespace MapObjectsLT
{
    /// <summary>
    /// The type of the MousePointer property. No caller sets the pointer, so only the default is
    /// named here.
    /// </summary>
    public enum MousePointerConstants
    {
        moDefault
    }
}
