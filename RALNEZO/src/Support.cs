using System.Runtime;
using System.Runtime.InteropServices;
using System.Drawing.Drawing2D;

using LEAD.Wrapper;

namespace RALNEZO
{
	/// <summary>
	/// Static Support class.
	/// </summary>
	[ComVisibleAttribute(true)]
	public class Support
	{
		/// <summary>
		/// Each member's position is passed to the native kernel as its feature number, so members
		/// must never be reordered or inserted mid-list; new ones go at the end.
		/// </summary>
		public enum FeatureConstants{
			Document,
			GifLzw,
			TifLzw,
			FpxExtensions,
			Ocr,
			Multimedia,
			Medical,
			Vector,
			MedicalNet,
			Barcodes1d,
			Barcodes2dRead,
			Barcodes2dWrite,
			BarcodesPdfRead,
			BarcodesPdfWrite,
			Internet,
			VectorDwg,
			VectorDxf,
			VectorMisc,
			VectorAll,
			VectorDwf,
			Mrc,
			Pdf,
			VectorView,
			DigitalPaint,
			J2k,
			Cmw,
			Dicom,
			ExtGray,
			Bitonal,
			MedicalSecurity
		}


		//Private constructor.
		private Support(){}

// UnlockSupport
		/// <summary>
		/// Static method that unlocks the specified feature.
		/// </summary>
		/// <param name="feature">The feature to unlock.</param>
		/// <param name="key">The key required for the unlock.</param>
		public static void Unlock(FeatureConstants feature, string key)
		{
			// The enum is cast to its ordinal (Document is 0, Pdf is 21) and passed with the key
			// unchanged.
			Ltkrn.L_UnlockSupport((int)feature, key);
		}

// IsSupportLocked
		/// <summary>
		/// Static method that checks if the particular feature is locked.
		/// </summary>
		/// <param name="feature">The feature to check if it is locked.</param>
		/// <returns>True if the specified feature is currently locked; otherwise, false.</returns>
		public static bool IsLocked(FeatureConstants feature)
		{
			// Any nonzero kernel result counts as locked; only zero means unlocked.
			return Ltkrn.L_IsSupportLocked((int)feature)!=0;
		}


	}
}
