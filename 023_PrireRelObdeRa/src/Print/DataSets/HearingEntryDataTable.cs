/*
 * Defines the hearingEntries table and fills it with one row per hearing entry of a pre-school
 * sight-and-hearing form object.
 */
using System;
using System.Data;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// Datasættet er udvidet til også at vise hoereEntry
    /// </summary>
    public class HearingEntryDataTable : DataTable
    {
        #region Constructors

        /// <summary>
        /// All columns are strings except HoereEntryDato, which is a DateTime.
        /// </summary>
        public HearingEntryDataTable() : base("hearingEntries")
        {
            Columns.Add("HoereEntryKlasse", typeof(String));
            Columns.Add("HoereEntryDato", typeof(System.DateTime));
            Columns.Add("HoereEntryHoejreOere", typeof(String));
            Columns.Add("HoereEntryVenstreOere", typeof(String));
            Columns.Add("HoereEntryNoComments", typeof(String));
            Columns.Add("HoereEntry250", typeof(String));
            Columns.Add("HoereEntry500", typeof(String));
            Columns.Add("HoereEntry1000", typeof(String));
            Columns.Add("HoereEntry2000", typeof(String));
            Columns.Add("HoereEntry4000", typeof(String));
            Columns.Add("HoereEntry6000", typeof(String));
            Columns.Add("HoereEntry8000", typeof(String));
            Columns.Add("HoereEntryHenvist", typeof(String));

        }
        #endregion Constructors

        /// <summary>
        /// Unlike the single-row visit tables, this adds as many rows as psshObj.HearingEntries
        /// holds; a null object or an empty list adds none.
        /// </summary>
        public void Populate(PreSchoolSightHearingDataObject psshObj)
        {
            if(psshObj != null)
            {
                // HearingEntries is iterated directly, so it must not be null when psshObj is
                // non-null.
                foreach (PreSchoolHearingEntry hentry in psshObj.HearingEntries)
                {
                    DataRow entryRow = this.NewRow();

                    entryRow["HoereEntryKlasse"] = hentry.ClassName;
                    entryRow["HoereEntryDato"] = hentry.HearingEntryDate;
                    entryRow["HoereEntryHoejreOere"] = FormatHelper.GetString(hentry.HearingEntryRight);
                    entryRow["HoereEntryVenstreOere"] = FormatHelper.GetString(hentry.HearingEntryLeft);
                    // NoComments goes through FormatHelper.GetCheckMark, while the ear results and
                    // the referral use FormatHelper.GetString.
                    entryRow["HoereEntryNoComments"] = FormatHelper.GetCheckMark(hentry.NoComments);
                    // The seven frequency readings, 250 to 8000, are stored directly in string
                    // columns without conversion.
                    entryRow["HoereEntry250"] = hentry.Hearing250;
                    entryRow["HoereEntry500"] = hentry.Hearing500;
                    entryRow["HoereEntry1000"] = hentry.Hearing1000;
                    entryRow["HoereEntry2000"] = hentry.Hearing2000;
                    entryRow["HoereEntry4000"] = hentry.Hearing4000;
                    entryRow["HoereEntry6000"] = hentry.Hearing6000;
                    entryRow["HoereEntry8000"] = hentry.Hearing8000;
                    entryRow["HoereEntryHenvist"] = FormatHelper.GetString(hentry.HearingEntryReferral);
                    // Each row is attached only after all its columns are set.
                    this.Rows.Add(entryRow);
                }
            }
        }
    }
}
