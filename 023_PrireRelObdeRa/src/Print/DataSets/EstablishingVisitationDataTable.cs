/*
 * Defines a single-table schema for one establishing-visitation journal form and copies one form
 * object into it. The constructor fixes the column set: every column is a string except the two
 * DateTime columns, Documented and VisitationDate. Populate then writes one row, keyed by those
 * same column names. Most checkbox-style properties are converted through FormatHelper.GetString,
 * free-text comment properties are copied unchanged, and DocumentedBy is turned into initials by
 * FormatHelper.GetDentistInitials.
 */
using System;
using System.Data;
using PrireRel.Data;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
    public class EstablishingVisitationDataTable : DataTable
    {
        #region Constructors

        /// <summary>
        /// The table name and each column name are the keys Populate writes to; a column added here
        /// with no matching assignment there stays DBNull in the row.
        /// </summary>
        public EstablishingVisitationDataTable() : base("establishingVisitation")
        {
            // Columns are grouped by prefix (Birth, Contact, Hospitalised, Nutrition, Observation,
            // PlaceOfBirth, Pregnancy, Present, Signal); the order here sets the table's column
            // order, not the order in which Populate fills them.
            this.Columns.Add("BirthIA", typeof (string));
            this.Columns.Add("BirthComments", typeof (string));
            this.Columns.Add("BirthComplications", typeof (string));
            this.Columns.Add("BirthOther", typeof (string));
            this.Columns.Add("BirthParentsExperience", typeof (string));
            this.Columns.Add("ContactActivitiesAndTending", typeof (string));
            this.Columns.Add("ContactCare", typeof (string));
            this.Columns.Add("ContactComments", typeof (string));
            this.Columns.Add("ContactIA", typeof (string));
            this.Columns.Add("ContactOther", typeof (string));
            this.Columns.Add("ContactReferred", typeof (string));
            this.Columns.Add("ContactUnderstandsSiblings", typeof (string));
            this.Columns.Add("ContactUnderstandsSignals", typeof (string));
            // Documented is typed DateTime, so Populate must assign a DateTime or a value
            // convertible to one, unlike the string columns around it.
            this.Columns.Add("Documented", typeof (DateTime));
            this.Columns.Add("DocumentedBy", typeof (string));
            this.Columns.Add("Hospitalised_2_3_days", typeof (string));
            this.Columns.Add("Hospitalised_24_hours", typeof (string));
            this.Columns.Add("Hospitalised_4_6_days", typeof (string));
            this.Columns.Add("Hospitalised_6_hours", typeof (string));
            this.Columns.Add("Hospitalised_over_6_days", typeof (string));
            this.Columns.Add("NutritionComments", typeof (string));
            this.Columns.Add("NutritionIA", typeof (string));
            this.Columns.Add("NutritionOnlyMME", typeof (string));
            this.Columns.Add("NutritionOther", typeof (string));
            this.Columns.Add("NutritionPartialMME", typeof (string));
            this.Columns.Add("NutritionProblems", typeof (string));
            this.Columns.Add("NutritionReferred", typeof (string));
            this.Columns.Add("ObservationComments", typeof (string));
            this.Columns.Add("ObservationsIA", typeof (string));
            this.Columns.Add("ObservationsReferred", typeof (string));
            this.Columns.Add("PlaceOfBirthClinic", typeof (string));
            this.Columns.Add("PlaceOfBirthHome", typeof (string));
            this.Columns.Add("PlaceOfBirthHospital", typeof (string));
            this.Columns.Add("PlaceOfBirthMaternityWard", typeof (string));
            this.Columns.Add("PregnancyComments", typeof (string));
            this.Columns.Add("PregnancyComplications", typeof (string));
            this.Columns.Add("PregnancyIA", typeof (string));
            this.Columns.Add("PregnancyOther", typeof (string));
            this.Columns.Add("PregnancyParentsExperience", typeof (string));
            this.Columns.Add("PresentFather", typeof (string));
            this.Columns.Add("PresentMother", typeof (string));
            this.Columns.Add("PresentOther", typeof (string));
            this.Columns.Add("SignalComments", typeof (string));
            this.Columns.Add("SignalCrying", typeof (string));
            this.Columns.Add("SignalDayRythm", typeof (string));
            this.Columns.Add("SignalIA", typeof (string));
            this.Columns.Add("SignalIrritable", typeof (string));
            this.Columns.Add("SignalOther", typeof (string));
            this.Columns.Add("SignalReferred", typeof (string));
            this.Columns.Add("SignalSad", typeof (string));
            this.Columns.Add("SignalSleep", typeof (string));

            // VisitationDate and Documented are the only non-string columns.
            this.Columns.Add("VisitationDate", typeof (DateTime));

        }

        #endregion Constructors

        /// <summary>
        /// Each call appends a new row, so calling Populate twice with the same object produces two
        /// identical rows; the table defines no key that would stop this.
        /// </summary>
        public void Populate(JournalSchemaEstablishingVisitationDataObject evObj)
        {
            // A null form object is skipped silently: the table keeps whatever rows it had and
            // nothing is added.
            if (evObj != null)
            {
                // NewRow creates a detached row that carries this table's schema; it is attached
                // only at Rows.Add below, so an exception while assigning any field leaves the
                // table unchanged.
                DataRow evRow = this.NewRow();

                // Indexing by a name that is not in Columns throws ArgumentException, so every key
                // here has to match a column added in the constructor exactly.
                evRow["BirthIA"] = FormatHelper.GetString(evObj.BirthIA);
                // Comment fields are free text and go in unchanged, without the
                // FormatHelper.GetString conversion used for the flag fields.
                evRow["BirthComments"] = evObj.BirthComments;
                evRow["BirthComplications"] = FormatHelper.GetString(evObj.BirthComplications);
                evRow["BirthOther"] = FormatHelper.GetString(evObj.BirthOther);
                evRow["BirthParentsExperience"] = FormatHelper.GetString(evObj.BirthParentsExperience);
                evRow["ContactActivitiesAndTending"] = FormatHelper.GetString(evObj.ContactActivitiesAndTending);
                evRow["ContactCare"] = FormatHelper.GetString(evObj.ContactCare);
                evRow["ContactComments"] = evObj.ContactComments;
                evRow["ContactIA"] = FormatHelper.GetString(evObj.ContactIA);
                evRow["ContactOther"] = FormatHelper.GetString(evObj.ContactOther);
                evRow["ContactReferred"] = FormatHelper.GetString(evObj.ContactReferred);
                evRow["ContactUnderstandsSiblings"] = FormatHelper.GetString(evObj.ContactUnderstandsSiblings);
                evRow["ContactUnderstandsSignals"] = FormatHelper.GetString(evObj.ContactUnderstandsSignals);
                evRow["Documented"] = evObj.Documented;
                // DocumentedBy is reduced to initials by FormatHelper.GetDentistInitials instead
                // of being stored as given.
                evRow["DocumentedBy"] = FormatHelper.GetDentistInitials(evObj.DocumentedBy);
                // The five hospital-stay durations are separate columns, each converted on its
                // own, so more than one of them can hold a value in the same row.
                evRow["Hospitalised_2_3_days"] = FormatHelper.GetString(evObj.Hospitalised_2_3_days);
                evRow["Hospitalised_24_hours"] = FormatHelper.GetString(evObj.Hospitalised_24_hours);
                evRow["Hospitalised_4_6_days"] = FormatHelper.GetString(evObj.Hospitalised_4_6_days);
                evRow["Hospitalised_6_hours"] = FormatHelper.GetString(evObj.Hospitalised_6_hours);
                evRow["Hospitalised_over_6_days"] = FormatHelper.GetString(evObj.Hospitalised_over_6_days);
                evRow["NutritionComments"] = evObj.NutritionComments;
                evRow["NutritionIA"] = FormatHelper.GetString(evObj.NutritionIA);
                evRow["NutritionOnlyMME"] = FormatHelper.GetString(evObj.NutritionOnlyMME);
                evRow["NutritionOther"] = FormatHelper.GetString(evObj.NutritionOther);
                evRow["NutritionPartialMME"] = FormatHelper.GetString(evObj.NutritionPartialMME);
                evRow["NutritionProblems"] = FormatHelper.GetString(evObj.NutritionProblems);
                evRow["NutritionReferred"] = FormatHelper.GetString(evObj.NutritionReferred);
                evRow["ObservationComments"] = evObj.ObservationComments;
                evRow["ObservationsIA"] = FormatHelper.GetString(evObj.ObservationsIA);
                evRow["ObservationsReferred"] = FormatHelper.GetString(evObj.ObservationsReferred);
                evRow["PlaceOfBirthClinic"] = FormatHelper.GetString(evObj.PlaceOfBirthClinic);
                evRow["PlaceOfBirthHome"] = FormatHelper.GetString(evObj.PlaceOfBirthHome);
                // PlaceOfBirthHospital is assigned directly, without FormatHelper.GetString,
                // unlike the other three place-of-birth columns.
                evRow["PlaceOfBirthHospital"] = evObj.PlaceOfBirthHospital;
                evRow["PlaceOfBirthMaternityWard"] = FormatHelper.GetString(evObj.PlaceOfBirthMaternityWard);
                evRow["PregnancyComments"] = evObj.PregnancyComments;
                evRow["PregnancyComplications"] = FormatHelper.GetString(evObj.PregnancyComplications);
                evRow["PregnancyIA"] = FormatHelper.GetString(evObj.PregnancyIA);
                evRow["PregnancyOther"] = FormatHelper.GetString(evObj.PregnancyOther);
                evRow["PregnancyParentsExperience"] = FormatHelper.GetString(evObj.PregnancyParentsExperience);
                // Father, mother and others present are independent columns, not a single choice.
                evRow["PresentFather"] = FormatHelper.GetString(evObj.PresentFather);
                evRow["PresentMother"] = FormatHelper.GetString(evObj.PresentMother);
                evRow["PresentOther"] = FormatHelper.GetString(evObj.PresentOther);
                // The signal fields follow the same pattern: SignalComments holds free text, and
                // the rest are converted with FormatHelper.GetString.
                evRow["SignalComments"] = evObj.SignalComments;
                evRow["SignalCrying"] = FormatHelper.GetString(evObj.SignalCrying);
                evRow["SignalDayRythm"] = FormatHelper.GetString(evObj.SignalDayRythm);
                evRow["SignalIA"] = FormatHelper.GetString(evObj.SignalIA);
                evRow["SignalIrritable"] = FormatHelper.GetString(evObj.SignalIrritable);
                evRow["SignalOther"] = FormatHelper.GetString(evObj.SignalOther);
                evRow["SignalReferred"] = FormatHelper.GetString(evObj.SignalReferred);
                evRow["SignalSad"] = FormatHelper.GetString(evObj.SignalSad);
                evRow["SignalSleep"] = FormatHelper.GetString(evObj.SignalSleep);
                evRow["VisitationDate"] = evObj.VisitationDate;

                // Only here does the row become part of the table, after every column has been
                // set; the four-to-six-month table, by contrast, attaches its row before filling
                // it.
                this.Rows.Add(evRow);


            }
        }
    }
}
