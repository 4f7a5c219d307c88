namespace RALNEZO.Drawing.Imaging
{
	/// <summary>
	/// The pixel layout an image is loaded into.
	/// </summary>
	public enum PixelFormat
	{
		/// <summary>Keep the layout stored in the file.</summary>
		Default
	}
}
