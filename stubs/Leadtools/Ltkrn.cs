// Stand-in for the imaging toolkit's native kernel entry points (LEAD.Wrapper.Ltkrn) that
// RALNEZO's Support calls. The kernel's unlock is a licence check: this stand-in has no
// key store, unlocks nothing and reports every feature locked.

namespace LEAD.Wrapper
{
	public static class Ltkrn
	{
		/// <summary>The result L_UnlockSupport gives: the key was refused.</summary>
		public const int UnlockRefused = -1;

		/// <summary>
		/// Refuses every key: no feature is ever unlocked.
		/// </summary>
		public static int L_UnlockSupport(int feature, string key)
		{
			return UnlockRefused;
		}

		/// <summary>
		/// Nonzero means locked. Since nothing can be unlocked, every feature is locked.
		/// </summary>
		public static int L_IsSupportLocked(int feature)
		{
			return 1;
		}
	}
}
