namespace RALNEZO.Drawing
{
	/// <summary>
	/// A raster image. It starts empty; Codecs.Load fills it from a file.
	/// </summary>
	public class Bitmap : Image
	{
		private bool m_enableEvents = true;
		private bool m_transparent = false;

		public Bitmap()
		{
		}

		/// <summary>
		/// Whether the bitmap may notify of changes. This library raises no change events, so
		/// the flag is only kept for the callers that switch it around their own work.
		/// </summary>
		public bool EnableEvents
		{
			get
			{
				return m_enableEvents;
			}
			set
			{
				m_enableEvents = value;
			}
		}

		/// <summary>
		/// True when the file the pixels came from has an alpha channel, so parts of the image
		/// may let the background show through. Codecs.Load sets it.
		/// </summary>
		public bool Transparent
		{
			get
			{
				return m_transparent;
			}
			internal set
			{
				m_transparent = value;
			}
		}
	}
}
