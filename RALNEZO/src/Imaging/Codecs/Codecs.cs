using System;
using System.Drawing.Imaging;
using System.IO;

namespace RALNEZO.Drawing.Imaging.Codecs
{
	/// <summary>
	/// Reads image files (the formats System.Drawing decodes: BMP, GIF, JPEG, PNG, TIFF, ICO)
	/// into RALNEZO.Drawing bitmaps.
	/// </summary>
	public class Codecs
	{
		public Codecs()
		{
		}

		/// <summary>
		/// Loads one page of fileName into image, replacing what it held. The file is read
		/// whole and closed, so it may be moved or deleted afterwards.
		/// </summary>
		/// <param name="image">The bitmap to fill.</param>
		/// <param name="fileName">The image file.</param>
		/// <param name="format">The pixel layout; Default keeps the file's.</param>
		/// <param name="bitsPerPixel">0 keeps the file's colour depth.</param>
		/// <param name="page">1-based page of a multi-page file; 1 for a single image.</param>
		public void Load(Bitmap image, string fileName, PixelFormat format, int bitsPerPixel, int page)
		{
			if(image == null)
			{
				throw new ArgumentNullException("image");
			}
			if(format != PixelFormat.Default || bitsPerPixel != 0)
			{
				throw new NotSupportedException("Only the file's own pixel layout (PixelFormat.Default, 0 bits per pixel) can be loaded.");
			}
			using(MemoryStream stream = new MemoryStream(File.ReadAllBytes(fileName)))
			using(System.Drawing.Image decoded = System.Drawing.Image.FromStream(stream))
			{
				int pages = decoded.GetFrameCount(FrameDimension.Page);
				if(page < 1 || page > pages)
				{
					throw new ArgumentOutOfRangeException("page", page, "The file has " + pages + " page(s).");
				}
				if(pages > 1)
				{
					decoded.SelectActiveFrame(FrameDimension.Page, page - 1);
				}
				// A copy that no longer depends on the stream. The copy is always 32-bit ARGB, so
				// whether the image has transparency is read from the decoded file.
				image.Data = new System.Drawing.Bitmap(decoded);
				image.Transparent = System.Drawing.Image.IsAlphaPixelFormat(decoded.PixelFormat);
			}
		}
	}
}
