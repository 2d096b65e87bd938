/*
 * Holds the fixed set of intervention status values, each pairing a Danish display text with its
 * SKS code. The private constructor means the five static fields are the only instances.
 */
namespace PrireRel.ObdeRa.Journal.BM
{
	/// <summary>
	///	Intervention status values
	/// KODENR 8 KODEBETEGNELSE Status for plan/observation (TM)
	/// </summary>
	public sealed class InterventionStatus
	{

		private InterventionStatus(string displayValue, string sksCode)
		{
			DisplayValue = displayValue;
			SKSCode = sksCode;
		}

		public static readonly InterventionStatus SUGGESTED = new InterventionStatus("Foreslået", "TMTABB03");
		public static readonly InterventionStatus REGRETTED = new InterventionStatus("Fortrudt", "TMTABB04");
		public static readonly InterventionStatus REJECTED = new InterventionStatus("Afvist", "TMTABB05");
		public static readonly InterventionStatus CONFIRMED = new InterventionStatus("Bekræftet", "TMTABB07");
		public static readonly InterventionStatus COMPLETED = new InterventionStatus("Gennemført", "TMTABB10");

		public string DisplayValue { get; private set; }

		public string SKSCode { get; private set; }

		public override string ToString()
		{
			return DisplayValue;
		}

		/// <summary>
		/// Compares the code exactly against the five known codes, so "TMTABB07" gives "Bekræftet".
		/// Anything else, including null, gives "(ukendt)". The code "TMTABB09", which
		/// newCourseObject writes for new courses, is not in this list, so it resolves to
		/// "(ukendt)".
		/// </summary>
		public static string ResolveStatusText(string sksCode)
		{
			switch (sksCode)
			{
				case "TMTABB03":
					return InterventionStatus.SUGGESTED.DisplayValue;
				case "TMTABB04":
					return InterventionStatus.REGRETTED.DisplayValue;
				case "TMTABB05":
					return InterventionStatus.REJECTED.DisplayValue;
				case "TMTABB07":
					return InterventionStatus.CONFIRMED.DisplayValue;
				case "TMTABB10":
					return InterventionStatus.COMPLETED.DisplayValue;
				default:
					return "(ukendt)";
			}
		}
	}
}
