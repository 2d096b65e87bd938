using System;
using System.Data;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
	/// <summary>
	/// Data repository for 'synsindgang' på 'Syn og Hørelse'
	/// </summary>
	public class SightEntryDataTable : DataTable
	{

		/// <summary>
		/// Default constructor genererer colonner i datatabellen
		/// </summary>
		public SightEntryDataTable() : base("synsEntries")
		{
			Columns.Add("SynsEntryKlasse", typeof(string));
			Columns.Add("SynsEntryDate", typeof(DateTime));
			Columns.Add("SynsEntryHoejreUdenKorr", typeof(string));
			Columns.Add("SynsEntryVenstreUdenKorr", typeof(string));
			Columns.Add("SynsEntryHoejreMedKorr", typeof(string));
			Columns.Add("SynsEntryVenstreMedKorr", typeof(string));
			Columns.Add("SynsEntrySamsyn", typeof(string));
			Columns.Add("SynsEntryBemaerkninger", typeof(string));
		}

		/// <summary>
		/// Populér alle synsindgange på et PreSchoolSightHearingObject
		/// </summary>
		/// <param name="psshObj">Object indeholdende synsindgange</param>
		public void Populate(PreSchoolSightHearingDataObject psshObj)
		{
			// A null object leaves the table empty, so the report prints no sight entries instead
			// of failing.
			if (psshObj == null)
			{
				return;
			}

			// One row per sight entry in the order given; an empty list also leaves the table
			// empty.
			foreach (PreSchoolSightEntry pse in psshObj.SightEntries)
			{
				DataRow dr = NewRow();
				dr["SynsEntryKlasse"] = pse.ClassName;
				// The date column is typed DateTime, so the entry's date must convert to DateTime
				// when it is assigned.
				dr["SynsEntryDate"] = pse.SightEntryDate;
				dr["SynsEntryHoejreUdenKorr"] = pse.RightEyeWithoutCorrection;
				dr["SynsEntryVenstreUdenKorr"] = pse.LeftEyeWithoutCorrection;
				dr["SynsEntryHoejreMedKorr"] = pse.RightEyeWithCorrection;
				dr["SynsEntryVenstreMedKorr"] = pse.LeftEyeWithCorrection;
				// The binocular flag is formatted as recorded, so a true SightEntryBinocular
				// is printed as the string for true.
				dr["SynsEntrySamsyn"] = FormatHelper.GetString(pse.SightEntryBinocular);
				// The referral flag goes through FormatHelper.GetString without negation, like
				// the binocular flag above.
				dr["SynsEntryBemaerkninger"] = FormatHelper.GetString(pse.SightEntryReferral);
				Rows.Add(dr);
			}
		}
	}
}
