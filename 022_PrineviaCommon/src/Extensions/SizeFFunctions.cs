/*
 * Scales both dimensions of a SizeF by the same factor; the float overload widens to double and
 * uses the double version.
 */
using System.Diagnostics.CodeAnalysis;
using System.Drawing;

namespace Prinevia.Common.Extensions
{
    public static class SizeFFunctions
    {
        [SuppressMessage("Style", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
        public static SizeF Scale(this SizeF size, float factor)
        {
            return Scale(size, (double) factor);
        }

        [SuppressMessage("Style", "IDE0060:Remove unused parameter", Justification = "<Pending>")]
        public static SizeF Scale(this SizeF size, double factor)
        {
            // Products are computed in double and cast back to float, e.g. 10 by 20 at 1.5 gives
            // 15 by 30.
            float w = (float)(size.Width * factor);
            float h = (float)(size.Height * factor);

            return new SizeF(w, h);
        }
    }
}
