using System.Linq;

namespace PrireRel.CybeTor.Journal.UI.SCOR {
	/// <summary>
	/// Helper class which converts score.dk concepts to PrireRel Journal concepts.
	/// </summary>
	internal class ScoreLogicHelper {
		internal enum ToothSurface { Okk = 1, Mes = 2, Fac = 3, Dis = 4, Ora = 5 };

		/// <summary>
		/// Only marker "5" is mapped. Any other marker throws NotSupportedException, so callers
		/// should check IsSupported first.
		/// </summary>
		public static int GetSurfaceCode(int lastWholeTooth, string marker) {
			if (marker == "5") {
				// The surface depends on the tooth. Marker "5" means Okk on a tooth that is not a
				// front tooth and Ora on a front tooth.
				if (!PrireRel.Journal.JournalHelper.IsAnatomyIdFrontTooth(lastWholeTooth)) {
					return (int)ToothSurface.Okk;
				} else {
					return (int)ToothSurface.Ora;
				}
			} else {
				throw new System.NotSupportedException();
			}
		}

		/// <summary>
		/// https://www.score.dk/sites/default/files/scoreparathioeftergiv26062013.pdf
		/// </summary>
		private static readonly int[] SupportedCodes = { 5 };

		/// <summary>
		/// Whether a score.dk marker is supported by PrireRel.
		/// </summary>
		/// <param name="markerCode">The marker</param>
		/// <returns></returns>
		public static bool IsSupported(string markerCode) {
			int code;
			// "05" and " 5" also parse to 5 and count as supported, yet GetSurfaceCode accepts
			// only the exact string "5".
			return int.TryParse(markerCode, out code) && SupportedCodes.Contains(code);
		}
	}
}
