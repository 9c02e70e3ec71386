using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Net;
using System.Runtime.InteropServices;
using Prinevia.Common.Timing;
using System.Drawing.Drawing2D;
using System.Diagnostics;

namespace Prinevia.Common
{
	public class ImageFunctions
	{
		/// <summary>
		/// Resize the bitmap to the target width and height. Optionally keeps the aspect ratio,
		/// fills the background with the given HTML color or crops the image to the target size.
		/// </summary>
		/// <param name="bm"></param>
		/// <param name="breedte"></param>
		/// <param name="hoogte"></param>
		/// <param name="bKeepAspect"></param>
		/// <param name="bgColor"></param>
		/// <param name="cropImage"></param>
		public static Bitmap ResizeImage(Bitmap bm, int breedte, int hoogte, bool bKeepAspect = true, string bgColor = "", bool cropImage = false)
		{
			Color c;
			// An empty color means transparent, which leaves the background uncleared. Otherwise
			// HTML names and #RRGGBB forms are accepted.
			if (string.IsNullOrEmpty(bgColor))
			{
				c = Color.Transparent;		
			}
			else
			{
				c = ColorTranslator.FromHtml(bgColor);		
			}

			return ResizeImageEx(bm, breedte, hoogte, bKeepAspect, c, cropImage);
		}

		public static Bitmap ResizeImage(Bitmap bm, int breedte) => ResizeImage(bm, breedte, 0);

		public static bool IsUrlReachable(string url)
		{
			//create a request for the url.       
			HttpWebRequest request = (HttpWebRequest)WebRequest.Create(url);
			
			request.Timeout = 15000; //set the Timeout to 15 seconds.
			
			// HEAD asks only for headers, so the body is not downloaded.
			request.Method = "HEAD"; //set method as HEAD to request only the header response and not the whole content.
			
			try
			{
					//execute the request
					using (HttpWebResponse response = (HttpWebResponse)request.GetResponse())
					{
					
					
					//We will get the response StatusCode OK, if everything is ok and http is reachable.
					if (response.StatusCode == HttpStatusCode.OK)
						{
						return true;
					
					}
						else
						{
						return false;
					
					}
					
				}
			}
			catch (WebException)
			{
					//this WebException will be fired if unreachable
					return false;
			}
		}
		public static Bitmap GetImageUrlAsBitmap(string imageUrl, int timeout,TimingObject timingObject = null)
		{
			TimingObject to = null;
			Bitmap bmResult;
			if (string.IsNullOrEmpty(imageUrl))
			{
				bmResult = null;
			}
			else
			{
				to = TimingObject.GetSubTiming(timingObject, "GetImageUrlAsBitmap");
                try
                {
					to?.AddTiming($"WebRequest.Create(\"{imageUrl}\") with timeout {timeout}.");
					var request = WebRequest.Create(imageUrl);
					// A timeout of zero or less keeps the request's default timeout.
					if (timeout > 0)
					{
						request.Timeout = timeout;
					}
					to?.AddTiming($"request.GetResponse()");
					using (var response = request.GetResponse())
					{
						to?.AddTiming($"response.GetResponseStream()");
						var responseStream = response.GetResponseStream();
						var memoryStream = new MemoryStream();
						responseStream.CopyTo(memoryStream);
						memoryStream.Position = 0;
						to?.AddTiming($"return new Bitmap(responseStream)");
						// GDI+ needs the stream to stay open for as long as the Bitmap lives, so the
						// data is copied to a memory stream that is not closed here.
						bmResult = new Bitmap(memoryStream);
					}
				}
                catch (Exception ex)
                {
					to?.AddTiming($"Exception: {ex.Message}");
					Trace.TraceError(ex.Message);
					bmResult = null;
				};
			}
			return bmResult;

		}
		public static Bitmap GetImageUrlAsBitmap(string imageUrl,TimingObject timingObject = null)
        {
			return GetImageUrlAsBitmap(imageUrl, 0, timingObject);
        }
		public static Bitmap ResizeImageEx(Bitmap bm, int breedte, int hoogte, bool bKeepAspect, Color bgColor, bool cropImage)
		{
			Rectangle dest = default(Rectangle);
			Rectangle source = new Rectangle(0, 0, bm.Width, bm.Height);
			double dRatioBreedte = 0;
			double dRatioHoogte = 0;

			if (breedte != 0)
				dRatioBreedte = bm.Width / Convert.ToDouble(breedte);
			if (hoogte != 0)
				dRatioHoogte = bm.Height / Convert.ToDouble(hoogte);

			// Size is already fine, no need to resize
			if (bm.Width == breedte & bm.Height == hoogte)
				return bm.Clone(new Rectangle(0, 0, bm.Width, bm.Height), bm.PixelFormat);

			// Crop mode fills the whole target and cuts the excess from the longer side, centred.
			// For example, 800x600 into 400x400 gives a margin of 800 - 600*400/400 = 200, so the
			// source is (100,0,600,600).
			if (cropImage && breedte > 0 & hoogte > 0)
			{
				int Marge = 0;
				dest = new Rectangle(0, 0, breedte, hoogte);
				if (dRatioBreedte > dRatioHoogte)
				{
					Marge = bm.Width - (bm.Height * breedte) / hoogte;
					source = new Rectangle(Marge / 2, 0, bm.Width - Marge, bm.Height);
				}
				else
				{
					Marge = bm.Height - (bm.Width * hoogte) / breedte;
					source = new Rectangle(0, Marge / 2, bm.Width, bm.Height - Marge);
				}
			}
			else if (breedte > 0 & hoogte > 0)
			{
				if (bKeepAspect)
				{
					// Scaling by the larger ratio keeps both sides inside the target. In the
					// example this gives 400x300, not 400x400.
					if (dRatioBreedte > dRatioHoogte)
					{
						dest = new Rectangle(0, 0, Convert.ToInt32(bm.Width / dRatioBreedte), Convert.ToInt32(bm.Height / dRatioBreedte));
					}
					else
					{
						dest = new Rectangle(0, 0, Convert.ToInt32(bm.Width / dRatioHoogte), Convert.ToInt32(bm.Height / dRatioHoogte));
					}
				}
				else
				{
					dest = new Rectangle(0, 0, breedte, hoogte);
				}
			}
			else if (breedte > 0)
			{
				// When only one side is given, the other side follows the aspect ratio. A zero
				// side has a ratio of 0 and is never divided here.
				dest = new Rectangle(0, 0, Convert.ToInt32(bm.Width / dRatioBreedte), Convert.ToInt32(bm.Height / dRatioBreedte));
			}
			else if (hoogte > 0)
			{
				dest = new Rectangle(0, 0, Convert.ToInt32(bm.Width / dRatioHoogte), Convert.ToInt32(bm.Height / dRatioHoogte));
			}

			// When both sizes are zero or negative, no destination is set, and an unchanged clone
			// is returned.
			if (dest.Width > 0)
			{
				Bitmap newBitMap = new Bitmap(dest.Width, dest.Height);
				Graphics g = Graphics.FromImage(newBitMap);
				g.InterpolationMode = InterpolationMode.High;
				g.SmoothingMode = SmoothingMode.AntiAlias;
				// A new Bitmap starts fully transparent, so clearing with Transparent is skipped.
				if (bgColor != Color.Transparent)
					g.Clear(bgColor);

				// Without a background colour, SourceCopy copies source alpha as it is, instead of
				// blending it over the cleared background.
				if (bgColor == Color.Transparent)
					g.CompositingMode = CompositingMode.SourceCopy;
				g.DrawImage(bm, dest, source, GraphicsUnit.Pixel);
				g.Dispose();
				return newBitMap;
			}
			else
			{
				return bm.Clone(new Rectangle(0, 0, bm.Width, bm.Height), bm.PixelFormat);
			}
		}
		public static Bitmap CropImage(Bitmap bm, Rectangle r)
		{
			Bitmap bmCrop = null;
			Graphics gfx = null;
			//Gdi+ bitmap class
			bmCrop = new Bitmap(r.Width, r.Height);
			//Gdi+ graphics class
			gfx = Graphics.FromImage(bmCrop);
			// add a image to crop to the gfx object
			gfx.DrawImage(bm, new Rectangle(0, 0, r.Width, r.Height), r, GraphicsUnit.Pixel);
			gfx.Dispose();
			return bmCrop;
		}
		public static Bitmap StampImage(Bitmap bm, Bitmap bmStamp)
		{
			// The stamp is shrunk or grown to fit inside bm with its aspect kept, then centred. bm
			// itself is drawn on and returned, not copied.
			Bitmap bmScaledStamp = ResizeImage(bmStamp, bm.Width, bm.Height, true, "", false);
			Graphics gfx = null;
			gfx = Graphics.FromImage(bm);
			gfx.DrawImage(bmScaledStamp, new Rectangle((bm.Width - bmScaledStamp.Width) / 2, (bm.Height - bmScaledStamp.Height) / 2, bmScaledStamp.Width, bmScaledStamp.Height));
			gfx.Dispose();
			bmScaledStamp.Dispose();
			return bm;
		}
		public static Bitmap StampImage(Bitmap bm, Bitmap bmStamp, Rectangle stampPos)
		{
			Bitmap bmScaledStamp = ResizeImage(bmStamp, bm.Width, bm.Height, true, "", false);
			Graphics gfx = null;
			gfx = Graphics.FromImage(bm);
			// The fitted stamp is then stretched again into stampPos, whatever the ratio of
			// stampPos is.
			gfx.DrawImage(bmScaledStamp, stampPos);
			gfx.Dispose();
			bmScaledStamp.Dispose();
			return bm;
		}

        public static Bitmap OpaqueImage(Bitmap bm, float percentage)
        {
            if (bm == null)
                return null;

            // The fourth row scales only the alpha channel, so percentage acts as a factor from 0
            // to 1. For example, 0.5 turns a pixel with alpha 200 into alpha 100, and RGB is left
            // unchanged.
            float[][] nArray = { 
		new float[] {1, 0, 0, 0, 0}, 
		new float[] {0, 1, 0, 0, 0}, 
		new float[] {0, 0, 1, 0, 0}, 
		new float[] {0, 0, 0, percentage, 0},  //opacity 
		new float[] {0, 0, 0, 0, 1}
    };
            var matrix = new ColorMatrix(nArray);

            var imageAttributes = new ImageAttributes();
            imageAttributes.SetColorMatrix(matrix, ColorMatrixFlag.Default, ColorAdjustType.Bitmap);
            Bitmap resultBmp = new Bitmap(bm.Width, bm.Height);
            Graphics gfx = Graphics.FromImage(resultBmp);

            gfx.DrawImage(bm, new Rectangle(0, 0, bm.Width, bm.Height), 0, 0, bm.Width, bm.Height, GraphicsUnit.Pixel, imageAttributes);
            gfx.Dispose();
            imageAttributes.Dispose();

            return resultBmp;
        }
		public static byte[] Bitmap2ByteArray(Bitmap bm)
		{
			if (bm == null)
				return null;

			MemoryStream ms = new MemoryStream();
			// PNG keeps the alpha channel, so transparency survives the round trip through
			// LoadBitmapFromByteArray.
			bm.Save(ms, ImageFormat.Png);
			return ms.ToArray();
		}
		/// <summary>
		/// Replace the alpha-channel (mask) of a bitmap with the alpha channel of another bitmap
		/// </summary>
		public static void VervangAlpha(ref Bitmap bmTarget, ref Bitmap bmSource, bool mixRedChannel = false)
		{
			Rectangle bmTargetRectangle = default(Rectangle);
			bmTargetRectangle = new Rectangle(0, 0, bmTarget.Width, bmTarget.Height);
			// Both bitmaps are treated as 4 bytes per pixel, with alpha at offset 3 of each group.
			// In memory that is B, G, R, A. The same index is read from the source buffer, so the
			// source needs the same size and stride as the target.
			BitmapData bmtargetData = bmTarget.LockBits(bmTargetRectangle, ImageLockMode.ReadWrite, bmTarget.PixelFormat);
			Rectangle bmSourceRectangle = default(Rectangle);
			bmSourceRectangle = new Rectangle(0, 0, bmSource.Width, bmSource.Height);
			BitmapData bmsourceData = bmSource.LockBits(bmSourceRectangle, ImageLockMode.ReadWrite, bmSource.PixelFormat);
			IntPtr bmtargetPtr = bmtargetData.Scan0;
			IntPtr bmsourcePtr = bmsourceData.Scan0;
			int bmtargetBytes = Math.Abs(bmtargetData.Stride) * bmTarget.Height;
			byte[] bmtargetValues = new byte[bmtargetBytes];
			int bmsourceBytes = Math.Abs(bmsourceData.Stride) * bmSource.Height;
			byte[] bmsourceValues = new byte[bmsourceBytes];
			Marshal.Copy(bmtargetPtr, bmtargetValues, 0, bmtargetBytes);
			Marshal.Copy(bmsourcePtr, bmsourceValues, 0, bmsourceBytes);

			if (mixRedChannel)
			{
				//mixing of transparancy. Is used for a embossed effect.
				//the alpha channel gets a diffrent meaning.
				//0 = fully transparant, 175 = dark, 205 = doesn't change, 255 = light, 
				//outcome rgb-color = white, rgb-color, rgb-color, rgb-color (from outcome color to white)
				for (int i = 3; i <= bmtargetValues.Length - 1; i += 4)
				{
					// The source alpha is weighted by the source red byte at i - 1. For example,
					// alpha 255 with red 128 gives 128, and red 0 always gives 0.
					bmtargetValues[i] = Convert.ToByte((bmsourceValues[i] * bmsourceValues[i - 1]) / 255);
				}
			}
			else
			{
				//replace only transparancy.
				for (int i = 3; i <= bmtargetValues.Length - 1; i += 4)
				{
					// Only the alpha bytes are written. The target's B, G and R stay as they were.
					bmtargetValues[i] = bmsourceValues[i];
				}
			}
			// The buffer is written back before either bitmap is unlocked. Unlocking first would
			// lose the changes.
			Marshal.Copy(bmtargetValues, 0, bmtargetPtr, bmtargetBytes);
			bmTarget.UnlockBits(bmtargetData);
			bmSource.UnlockBits(bmsourceData);
		}
		/// <summary>
		/// Give a bitmap (actually the pixels in it) a diffrent color, depending on the nutance
		/// of each pixel.
		///	Colordark and Colorlight (from top to bottom): Er worden alleen A (alpha) en de 
		/// kleurwaarden R (then a shade of red),(in that order).
		///		0	0   0	  0	  zwart
		///		50	0	255	  0	  donkergroen
		///		100 0	255	  255 donkercyaan
		///		150	0	0	  255 donkerblauw
		///		200	255	0	  255 donkermagenta
		///		205	255	0	  0	  donkerrood
		///		255	255	255	  0	  geel
		///		255	255	255	  255 wit
		/// </summary>
		/// <param name="bmSource"></param>
		/// <param name="colorDark"></param>
		/// <param name="colorLight"></param>
		public static void CreateMaskedColor(ref Bitmap bmSource, Color colorDark, Color colorLight)
		{
			Rectangle bmSourceRectangle = new Rectangle(0, 0, bmSource.Width, bmSource.Height);
			BitmapData bmsourceData = bmSource.LockBits(bmSourceRectangle, ImageLockMode.ReadWrite, bmSource.PixelFormat);
			IntPtr bmsourcePtr = bmsourceData.Scan0;
			int bmsourceBytes = Math.Abs(bmsourceData.Stride) * bmSource.Height;
			byte[] bmsourceValues = new byte[bmsourceBytes];
			Marshal.Copy(bmsourcePtr, bmsourceValues, 0, bmsourceBytes);

			// Each pixel's red byte decides the blend from colorDark (red 0) to colorLight (red
			// 255). For example, red 51 with a dark B of 0 and a light B of 255 gives 51. Alpha at
			// offset 3 is not touched, and the layout is assumed to be 4 bytes per pixel.
			for (int i = 0; i <= bmsourceValues.Length - 1; i += 4)
			{
				// Red is read before it is overwritten, so the blue and green steps use the
				// original value.
				int r = bmsourceValues[i + 2];
				bmsourceValues[i + 0] = Convert.ToByte(((255 - r) * colorDark.B + r * colorLight.B) / 255);
				bmsourceValues[i + 1] = Convert.ToByte(((255 - r) * colorDark.G + r * colorLight.G) / 255);
				bmsourceValues[i + 2] = Convert.ToByte(((255 - r) * colorDark.R + r * colorLight.R) / 255);
			}

			Marshal.Copy(bmsourceValues, 0, bmsourcePtr, bmsourceBytes);
			bmSource.UnlockBits(bmsourceData);
		}
		public static Color ColorFromAhsb(int a, float h, float s, float b)
		{
			if (0 > a || 255 < a)
			{
				throw new ArgumentOutOfRangeException("a", a, "Invalid Alpha");
			}
			if (0f > h || 360f < h)
			{
				throw new ArgumentOutOfRangeException("h", h, "Invalid Hue");
			}
			if (0f > s || 1f < s)
			{
				throw new ArgumentOutOfRangeException("s", s, "Invalid Saturation");
			}
			if (0f > b || 1f < b)
			{
				throw new ArgumentOutOfRangeException("b", b, "Invalid Brightness");
			}

			// With no saturation the result is a grey with brightness b. For example, 0.5 gives
			// 128,128,128.
			if (0f == s)
			{
				return Color.FromArgb(a, Convert.ToInt32((b * 255)), Convert.ToInt32((b * 255)), Convert.ToInt32((b * 255)));
			}else
			{
				float fMax = 0f;
				float fMid = 0f;
				float fMin = 0f;
				int iSextant = 0;
				int iMax = 0;
				int iMid = 0;
				int iMin = 0;

				// Above half brightness the range narrows toward white, and below it narrows
				// toward black. The same split is used by HSL.
				if (0.5 < b)
				{
					fMax = b - (b * s) + s;
					fMin = b + (b * s) - s;
				}else
				{
					fMax = b + (b * s);
					fMin = b - (b * s);
				}

				// The sextant is taken from the original hue. A hue of 360 gives 6, which falls to
				// the default case, the same as hue 0.
				iSextant = Convert.ToInt32(Math.Floor(h / 60f));

				// Hues from 300 up are shifted negative so the fraction works inside the last
				// sextant. For example, 330 becomes -0.5 after dividing by 60.
				if (300f <= h)
				{
					h -= 360f;
				}
				h /= 60f;
				// This removes whole pairs of sextants so h becomes the position inside the
				// current one. For example, h=120 gives sextant 2, and 2 - 2*1 leaves 0. With s=1
				// and b=0.5 the result is (0,255,0).
				h -= 2f * Convert.ToSingle(Math.Floor(((iSextant + 1f) % 6f) / 2f));
				if (iSextant % 2 == 0)
				{
					fMid = h * (fMax - fMin) + fMin;
				}else
				{
					fMid = fMin - h * (fMax - fMin);
				}

				iMax = Convert.ToInt32(fMax * 255);
				iMid = Convert.ToInt32(fMid * 255);
				iMin = Convert.ToInt32(fMin * 255);

				switch (iSextant)
				{
					case 1:
						return Color.FromArgb(a, iMid, iMax, iMin);
					case 2:
						return Color.FromArgb(a, iMin, iMax, iMid);
					case 3:
						return Color.FromArgb(a, iMin, iMid, iMax);
					case 4:
						return Color.FromArgb(a, iMid, iMin, iMax);
					case 5:
						return Color.FromArgb(a, iMax, iMin, iMid);
					default:
						return Color.FromArgb(a, iMax, iMid, iMin);
				}
			}
		}
		
		/// Read the binary of an image into a Bitmapobject
		public static Bitmap LoadBitmapFromByteArray(byte[] bytes)
		{
			if (bytes != null)
			{
				// The stream stays referenced by the Bitmap, because GDI+ may read from it again
				// after construction.
				MemoryStream st = new MemoryStream(bytes);
				return new Bitmap(st);
			}
			else
			{
				return null;
			}
		}
		public static byte[] SaveBitmapToByteArray(Bitmap bm)
		{
			return SaveBitmapToByteArray(bm, ImageFormat.Png);
		}
		public static byte[] SaveBitmapToByteArray(Bitmap bm, ImageFormat format)
		{
			if (bm == null)
				return null;

			MemoryStream ms = new MemoryStream();
			bm.Save(ms, format);
			return ms.ToArray();
		}
	
		/// <summary>
		/// Returns the max size for an image that is drawn on the target size but has the same aspect
		/// as the original image.
		/// Source: http://www.codeproject.com/Tips/100520/Extending-the-C-Image-class.aspx
		/// </summary>
		/// <param name="targetSize"></param>
		/// <param name="imageSize"></param>
		/// <returns></returns>
		public static SizeF GetClipSize(SizeF targetSize, SizeF imageSize)
		{
			double aspectWidth = imageSize.Width / targetSize.Width;
			double aspectHeight = imageSize.Height / targetSize.Height;
			// The smaller ratio gives the largest target-shaped area that fits inside the image.
			// For example, target 200x100 and image 800x600 give 4 and 6, so the clip is 800x400.
			// The result is truncated to whole pixels.
			double aspectTarget = aspectWidth < aspectHeight ? aspectWidth : aspectHeight;
			int clipWidth = (int)(targetSize.Width * aspectTarget);
			int clipHeight = (int)(targetSize.Height * aspectTarget);
			return new SizeF(clipWidth, clipHeight);
		}
		/// <summary>
		/// Create a new image with a fixed size and set the image on a position in the fixed size image.
		/// Source: http://www.codeproject.com/Tips/100520/Extending-the-C-Image-class.aspx
		/// </summary>
		/// <param name="source"></param>
		/// <param name="region"></param>
		/// <param name="location"></param>
		/// <param name="backgroundColor"></param>
		/// <returns></returns>
		public static Bitmap GetClippedRegion(Bitmap source, SizeF region, PointF location, Color backgroundColor)
		{
			Bitmap destination = new Bitmap((int)region.Width, (int)region.Height);

			var graphic = Graphics.FromImage(destination);
			graphic.Clear(backgroundColor);

			// The location may be negative or run past the source. Parts with no source pixels
			// keep the background colour.
			var cropArea = new RectangleF(location, region);
			var destArea = new RectangleF(0, 0, destination.Width, destination.Height);
			graphic.DrawImage(source, destArea, cropArea, GraphicsUnit.Pixel);

			return destination;
		}
		/// <summary>
		/// Create a new image with a fixed size and set the image on a relative position in the fixed size image.
		/// Source: http://www.codeproject.com/Tips/100520/Extending-the-C-Image-class.aspx
		/// </summary>
		/// <param name="source"></param>
		/// <param name="region"></param>
		/// <param name="alignment"></param>
		/// <param name="backgroundColor"></param>
		/// <returns></returns>
		public static Bitmap GetClippedRegion(Bitmap source, SizeF region, ContentAlignment alignment, Color backgroundColor)
		{
			PointF point = new PointF(0, 0);
			float x = 0;
			float y = 0;
			// Left alignment is the default: any alignment not listed keeps x or y at 0.
			switch (alignment)
			{
				case ContentAlignment.TopCenter:
				case ContentAlignment.MiddleCenter:
				case ContentAlignment.BottomCenter:
					x = (source.Width - region.Width) / 2;
					break;
				case ContentAlignment.TopRight:
				case ContentAlignment.MiddleRight:
				case ContentAlignment.BottomRight:
					x = (source.Width - region.Width);
					break;
			}
			switch (alignment)
			{
				case ContentAlignment.MiddleLeft:
				case ContentAlignment.MiddleCenter:
				case ContentAlignment.MiddleRight:
					y = (source.Height - region.Height) / 2;
					break;
				case ContentAlignment.BottomLeft:
				case ContentAlignment.BottomCenter:
				case ContentAlignment.BottomRight:
					y = (source.Height - region.Height);
					break;
			}
			point = new PointF(x, y);
			return ImageFunctions.GetClippedRegion(source, region, point, backgroundColor);
		}
		/// <summary>
		/// Scales a source image from x DPI to y DPI.
		/// Source: http://www.codeproject.com/Tips/100520/Extending-the-C-Image-class.aspx
		/// </summary>
		/// <param name="source">The source image.</param>
		/// <param name="currentDPI">The current resolution in DPI: 100</param>
		/// <param name="targetDPI">The target resolution in DPI: 300</param>
		/// <returns>The scaled source image.</returns>
		public static Bitmap ScaleImage(Bitmap source, float currentDPI, float targetDPI)
		{
			// Only downscaling happens. When currentDPI is below targetDPI, the same instance is
			// returned, not a copy.
			if (currentDPI < targetDPI)
				return source;

			// For example, 300 to 100 DPI gives a factor of 1/3, so 900x600 becomes 300x200. Sizes
			// are truncated to ints.
			var factor = targetDPI / currentDPI;
			var sizeX = factor * source.Width;
			var sizeY = factor * source.Height;
			var scaledImage = new Bitmap((int)sizeX, (int)sizeY);
			Graphics scalingTool = Graphics.FromImage(scaledImage);
			scalingTool.DrawImage(source, 0, 0, sizeX, sizeY);
			return scaledImage;
		}
		/// <summary>
		/// Scales or zooms a source image from its current size to the target size depending wether it is enlarged or shrinked.
		/// Maintains the aspect ratio.
		/// Source: http://www.codeproject.com/Tips/100520/Extending-the-C-Image-class.aspx
		/// </summary>
		/// <param name="source">The source image.</param>
		/// <param name="targetSize">The size to scale the source image to.</param>
		/// <param name="alignment">The alignment of the image in case the aspect ratios are different betweeen image and target size.</param>
		/// <param name="backgroundColor">The color for filling the emptied space as result of aspect ratio differences.</param>
		/// <returns>The scaled or zoomed source image.</returns>
		public static Bitmap ScaleImage(Bitmap source, SizeF targetSize, ContentAlignment alignment, Color backgroundColor)
		{
			var scaledImage = new Bitmap((int)targetSize.Width, (int)targetSize.Height);
			var graphic = Graphics.FromImage(scaledImage);
			graphic.Clear(backgroundColor);

			// The zoomed size fits inside the target, and the leftover strip is filled with the
			// background and placed by the alignment.
			SizeF sizeZoom = GetZoomedSize(source.Size, targetSize);

			float x = 0;
			float y = 0;
			switch (alignment)
			{
				case ContentAlignment.TopCenter:
				case ContentAlignment.MiddleCenter:
				case ContentAlignment.BottomCenter:
					x = (targetSize.Width - sizeZoom.Width) / 2;
					break;
				case ContentAlignment.TopRight:
				case ContentAlignment.MiddleRight:
				case ContentAlignment.BottomRight:
					x = (targetSize.Width - sizeZoom.Width);
					break;
			}
			switch (alignment)
			{
				case ContentAlignment.MiddleLeft:
				case ContentAlignment.MiddleCenter:
				case ContentAlignment.MiddleRight:
					y = (targetSize.Height - sizeZoom.Height) / 2;
					break;
				case ContentAlignment.BottomLeft:
				case ContentAlignment.BottomCenter:
				case ContentAlignment.BottomRight:
					y = (targetSize.Height - sizeZoom.Height);
					break;
			}
			graphic.DrawImage(source, x, y, sizeZoom.Width, sizeZoom.Height);
			return scaledImage;
		}
		/// <summary>
		/// Determines the zoomed or scaled size of a image as it will be drawn in an area of a specific size.
		/// Maintains the aspect ratio.
		/// Source: http://www.codeproject.com/Tips/100520/Extending-the-C-Image-class.aspx
		/// </summary>
		/// <param name="imageSize">The size of the image.</param>
		/// <param name="targetSize">The size of the target area.</param>
		/// <returns>Tthe scaled size of the image.</returns>
		public static SizeF GetZoomedSize(SizeF imageSize, SizeF targetSize)
		{
			double aspectWidth = targetSize.Width / imageSize.Width;
			double aspectHeight = targetSize.Height / imageSize.Height;
			// The smaller ratio makes the image fit entirely. For example, 800x600 into 200x100
			// gives 0.25 and 0.1667, so the result is about 133.3x100.
			double aspectTarget = aspectWidth < aspectHeight ? aspectWidth : aspectHeight;
			double zoomWidth = imageSize.Width * aspectTarget;
			double zoomHeight = imageSize.Height * aspectTarget;
			return new SizeF((float)zoomWidth, (float)zoomHeight);
		}
		/// <summary>
		/// Returns the scaled size of a specific size starting from the source DPI to the target DPI.
		/// Source: http://www.codeproject.com/Tips/100520/Extending-the-C-Image-class.aspx
		/// </summary>
		/// <param name="source"></param>
		/// <param name="currentDPI"></param>
		/// <param name="targetDPI"></param>
		/// <returns></returns>
		public static SizeF ScaleSize(SizeF source, float currentDPI, float targetDPI)
		{
			// Unlike the Bitmap overload, this scales both up and down.
			var factor = targetDPI / currentDPI;
			var sizeX = factor * source.Width;
			var sizeY = factor * source.Height;
			return new SizeF(sizeX, sizeY);
		}
		public static Bitmap FitImage()
		{
			return null;
		}
		/// <summary>
		/// Create a HTML-color from a named color.
		/// </summary>
		/// <param name="color"></param>
		/// <returns></returns>
		public static string GetHTMLColorString(Color color)
		{
			// Alpha is dropped. For example, Color.Orange gives "#FFA500".
			return string.Format("#{0:X2}{1:X2}{2:X2}", color.R, color.G, color.B);
		}
	}
}
