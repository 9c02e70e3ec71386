/*
 * Fixed is an alias of Zoom; both have the value 2 and compare equal.
 */
namespace Prinevia.Common.Imaging
{
    public enum PictureScaleMode
    {
        Clip,
        Stretch,
        Zoom,
        Fixed = Zoom
    }
}
