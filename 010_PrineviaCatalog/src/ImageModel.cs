/*
 * Keeps an image URL and loads the bitmap over the network on the first read. It then caches
 * either the bitmap or, on failure, a flag that stops any further attempts.
 */
using System.Drawing;
using System.Net;

namespace Prinevia.Catalog
{
	public class ImageModel
	{
		public string ImageUrl { get; set; }

		private bool _noImageBitmap;
		private Bitmap _imageBitmap;
		
		public ImageModel()
		{
			_noImageBitmap = false;
			_imageBitmap = null;
		}
		
		public Bitmap ImageBitmap
		{
			get
			{
				// Once a download succeeds, later reads return the cached bitmap without any
				// network access.
				if (_imageBitmap != null && !_noImageBitmap) return _imageBitmap;
				// An empty URL returns null on every read without setting the failure flag.
				if (!_noImageBitmap && !string.IsNullOrEmpty(this.ImageUrl))
				{
					try
					{
						using (var response = WebRequest.Create(this.ImageUrl).GetResponse())
						using (var stream = response.GetResponseStream())
						{
							// The bytes are copied into memory because a Bitmap needs its source
							// stream kept open for its whole life, and the response stream closes
							// at the end of the using block. The position is reset so decoding
							// starts at byte 0.
							var buffer = new System.IO.MemoryStream();
							stream.CopyTo(buffer);
							buffer.Position = 0;
							_imageBitmap = new Bitmap(buffer);
						}
						return _imageBitmap;
					}
					catch (System.Exception exception)
					{
						System.Diagnostics.Trace.TraceError(exception.Message);
						// Any failure to download or decode is logged, and afterwards every read
						// returns null without retrying.
						_noImageBitmap = true;
					}
				}
				return null;
			}
		}

	}
}
