using System.Drawing;

namespace RALNEZO.Drawing
{
	/// <summary>
	/// An image held in memory as a System.Drawing bitmap. An image with nothing loaded has
	/// a width and height of 0 and draws nothing.
	/// </summary>
	public abstract class Image
	{
		private System.Drawing.Bitmap m_data = null;

		/// <summary>
		/// The pixels. Codecs.Load replaces them.
		/// </summary>
		internal System.Drawing.Bitmap Data
		{
			get
			{
				return m_data;
			}
			set
			{
				m_data = value;
			}
		}

		public int Width
		{
			get
			{
				return (m_data == null) ? 0 : m_data.Width;
			}
		}

		public int Height
		{
			get
			{
				return (m_data == null) ? 0 : m_data.Height;
			}
		}

		/// <summary>
		/// Draws the srcRect part of the image into destRect, scaled to fit it.
		/// </summary>
		public void Draw(Graphics g, Rectangle destRect, Rectangle srcRect, GraphicsUnit srcUnit)
		{
			if(m_data != null)
			{
				g.DrawImage(m_data, destRect, srcRect, srcUnit);
			}
		}
	}
}
