/*
 * Holds the fixed set of diagnosis status values, each pairing a Danish display text with its SKS
 * code. The private constructor means the five static fields are the only instances.
 * ResolveStatusText maps a stored code back to its display text.
 */
namespace PrireRel.ObdeRa.Journal.BM
{
	/// <summary>
	///	Diagnosis status values
	/// KODENR 7 KODEBETEGNELSE Status for diagnoser (TM)
	/// </summary>
	public sealed class DiagnoseStatus
	{
		private DiagnoseStatus(string displayValue, string sksCode)
		{
			DisplayValue = displayValue;
			SKSCode = sksCode;
		}

		public static readonly DiagnoseStatus STARTED = new DiagnoseStatus("Startet", "TMTABA01");
		public static readonly DiagnoseStatus CANCELLED = new DiagnoseStatus("Fejlmarkeret", "TMTABA02");
		public static readonly DiagnoseStatus REPLACED = new DiagnoseStatus("Tilrettet", "TMTABA03");
		public static readonly DiagnoseStatus ADM_STOPPED = new DiagnoseStatus("Adm. afsluttet", "TMTABA04");
		public static readonly DiagnoseStatus COMPLETED = new DiagnoseStatus("Godkendt", "TMTABA05");

		public string DisplayValue { get; private set; }

		public string SKSCode { get; private set; }


		public override string ToString()
		{
			return DisplayValue;
		}

		/// <summary>
		/// Compares the code exactly and case-sensitively against the five known codes, so
		/// "TMTABA05" gives "Godkendt". Any other value, including null or a lower-case variant,
		/// falls through to "(ukendt)".
		/// </summary>
		public static string ResolveStatusText(string sksCode)
		{
			switch (sksCode)
			{
				case "TMTABA01":
					return DiagnoseStatus.STARTED.DisplayValue;
				case "TMTABA02":
					return DiagnoseStatus.CANCELLED.DisplayValue;
				case "TMTABA03":
					return DiagnoseStatus.REPLACED.DisplayValue;
				case "TMTABA04":
					return DiagnoseStatus.ADM_STOPPED.DisplayValue;
				case "TMTABA05":
					return DiagnoseStatus.COMPLETED.DisplayValue;
				default:
					return "(ukendt)";
			}
		}
	}
}
