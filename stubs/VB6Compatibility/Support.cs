// Stands in for Microsoft.VisualBasic.Compatibility.VB6.Support (IPictureDispToImage only).
using System;
using System.Drawing;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    public static class Support
    {
        /// <summary>A COM IPictureDisp cannot be read without COM; a picture that is already an Image is handed back.</summary>
        public static Image IPictureDispToImage(object pict) =>
            pict == null ? null : pict as Image ?? throw new NotSupportedException("A COM IPictureDisp cannot be converted here; pass a System.Drawing.Image.");
    }
}
