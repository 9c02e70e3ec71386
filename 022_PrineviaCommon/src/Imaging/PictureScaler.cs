/*
 * Scales a bitmap to a target size. The constructor validates and stores the source, size, scale
 * mode, alignment and background colour. GetScaledImage then passes these to one of three
 * ImageFunctions routines, chosen by the mode: Clip, Stretch or Zoom. The result comes entirely
 * from that routine. PictureScalerException provides a message-only constructor and one that wraps
 * an inner exception.
 */
using System;
using System.Drawing;

namespace Prinevia.Common.Imaging
{
    public class PictureScaler
    {
        Bitmap Source;
        SizeF TargetSize;
        PictureScaleMode ScaleMode;
        ContentAlignment Alignment;
        Color BackgroundColor;

        public PictureScaler(Bitmap source, SizeF targetSize, PictureScaleMode scaleMode,
            ContentAlignment alignment, Color backgroundColor)
        {

            if (source == null)
                throw new ArgumentNullException("source");

            // Both dimensions must be strictly positive; zero or a negative value throws
            // ArgumentNullException carrying a message that names the failing dimension.
            if (targetSize.Width <= 0)
                throw new ArgumentNullException("targetSize", "Width moet groter dan 0 zijn.");

            if (targetSize.Height <= 0)
                throw new ArgumentNullException("targetSize", "Height moet groter dan 0 zijn.");

            Source = source;
            TargetSize = targetSize;
            ScaleMode = scaleMode;
            Alignment = alignment;
            BackgroundColor = backgroundColor;
        }

        public Bitmap GetScaledImage()
        {
            // Stays null for any mode value outside the three cases handled, so a caller can
            // receive null.
            Bitmap scaled = null;
            switch (ScaleMode)
            {
                case PictureScaleMode.Clip:
                    scaled = ImageFunctions.GetClippedRegion(Source, TargetSize, Alignment, BackgroundColor);
                    break;
                case PictureScaleMode.Stretch:
                    // Stretch truncates the float size to whole pixels: a 120.9 by 80.4 target
                    // becomes 120 by 80.
                    scaled = ImageFunctions.ResizeImageEx(Source, (int)TargetSize.Width, (int)TargetSize.Height, false, BackgroundColor, false);
                    break;
                case PictureScaleMode.Zoom:
                    scaled = ImageFunctions.ScaleImage(Source, TargetSize, Alignment, BackgroundColor);
                    break;
            }
            return scaled;
        }
    }

    public class PictureScalerException : Exception
    {
        public PictureScalerException(String message) : base(message)
        {

        }

        public PictureScalerException(String message, Exception innerException) : base(message, innerException)
        {

        }
    }
}
