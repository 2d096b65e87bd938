/*
 * Builds a one-table DataSet of activity rows for printing. The parameterless constructor only
 * defines the "activityData" columns. The other constructor chains to it, loads the activity type,
 * booking status keyword, person, district and local area lookups once, then adds one row per
 * activity by resolving its ids against those lookups. A failing status lookup is written as "err"
 * and a failing driven-distance calculation as an empty cell.
 */
using System;
using System.Collections.Generic;
using System.Data;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.LocalArea.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
    public class ActivityDataSet : DataSet
    {
        /// <summary>
        /// Rows are filled by column name in the other constructor, so renaming a column here means
        /// changing every assignment that uses it there.
        /// </summary>
        public ActivityDataSet()
            : base("ActivityDataSet")
        {
            #region data table

            DataTable dataTable = new DataTable("activityData");

            dataTable.Columns.Add("OprettelsesDato", typeof(DateTime));
            dataTable.Columns.Add("StartDato", typeof(DateTime));
            dataTable.Columns.Add("SlutDato", typeof(DateTime));
            dataTable.Columns.Add("Type", typeof(String));
            dataTable.Columns.Add("Status", typeof(String));
            dataTable.Columns.Add("CPR-nr./ID", typeof(String));
            dataTable.Columns.Add("Navn", typeof(String));
            dataTable.Columns.Add("Adresse", typeof(String));
            dataTable.Columns.Add("Tlf.", typeof(String));
            dataTable.Columns.Add("FagPerson", typeof(String));
            dataTable.Columns.Add("Notat", typeof(String));
            dataTable.Columns.Add("AendretDato", typeof(DateTime));
            dataTable.Columns.Add("LokalOmraade", typeof(String));
            dataTable.Columns.Add("Distrikt", typeof(String));
            dataTable.Columns.Add("AntalDeltagere", typeof(String));
            dataTable.Columns.Add("Akut", typeof(String));
            dataTable.Columns.Add("BeskrivelseTekst", typeof(String));
            dataTable.Columns.Add("KoerebogFra", typeof(String));
            dataTable.Columns.Add("KoerebogVia", typeof(String));
            dataTable.Columns.Add("KoerebogTil", typeof(String));
            dataTable.Columns.Add("KoertAfstand", typeof(String));
            dataTable.Columns.Add("FamilieInformeretVia", typeof(String));
            dataTable.Columns.Add("FamilieInformeretSvar", typeof(String));
            dataTable.Columns.Add("FamilieInformeretDato", typeof(DateTime));
    
            #endregion

            // The filling constructor finds this table again by the name "activityData", so the
            // name here and there must match.
            Tables.Add(dataTable);
        }

        /// <summary>
        /// Rows are added in the order actItems yields them; an empty sequence leaves the table
        /// with its columns but no rows.
        /// </summary>
        public ActivityDataSet(IEnumerable<ActivityObject> actItems)
            : this()
        {
            DataTable dt = this.Tables[this.Tables.IndexOf("activityData")];

            // Each lookup list is fetched once before the loop and reused for every row, so each
            // row needs only keyed lookups.
            DataList actTypeList = DataManagerFactory.activityTypeDataManager.GetDataList();

            Keyword bookingStatus = DataManagerFactory.keywordManager.GetKeyword("bookingStatus");

            DataList personDataListGp = DataManagerFactory.personDataManager.GetDataList();
            DataList districtDataList = DataManagerFactory.districtDataManager.GetDataList();
            DataList localAreaDataList = DataManagerFactory.localAreaDataManager.GetDataList();

            foreach (ActivityObject actObj in actItems)
            {
                DataRow row = dt.NewRow();

                // The creation-date column takes StartTime, while the start column takes
                // CEStartTime, so the two cells can differ.
                row["OprettelsesDato"] = actObj.StartTime;
                row["StartDato"] = actObj.CEStartTime;
                // The end time is stored as a DateTime, so it keeps its own day.
                row["SlutDato"] = actObj.CEEndTime;
                // The booking type id is turned into a string key, and the object found is cast to
                // ActivityTypeObject to read its Description.
                row["Type"] = ((ActivityTypeObject)actTypeList.GetDataObjectByKey(actObj.BookingTypeId.ToString())).Description;
                // Any exception from the keyword text lookup puts "err" in the cell, so the rest
                // of the data set is still built.
                try
                {
                    row["Status"] = bookingStatus.GetItemText(actObj.StatusId.ToString());
                }
                catch (Exception)
                {
                    row["Status"] = "err";
                }

                // These four blocks share one rule: without an EntityId every person cell is "-";
                // with one, each cell holds the value, or an empty string when that value is null.
                if (actObj.EntityId != null)
                {
                    row["CPR-nr./ID"] = actObj.EntityCpr != null ? actObj.EntityCpr : "";
                }
                else
                {
                    row["CPR-nr./ID"] = "-";
                }

                if (actObj.EntityId != null)
                {
                    // The name is written after a leading "-"; a null EntityName concatenates as
                    // empty, which gives just "-".
                    row["Navn"] = "-" + actObj.EntityName;
                }
                else
                {
                    row["Navn"] = "-";
                }

                if (actObj.EntityId != null)
                {
                    row["Adresse"] = actObj.EntityAddress != null ? actObj.EntityAddress : "";
                }
                else
                {
                    row["Adresse"] = "-";
                }

                if (actObj.EntityId != null)
                {
                    row["Tlf."] = actObj.EntityPhone != null ? actObj.EntityPhone : "";
                }
                else
                {
                    row["Tlf."] = "-";
                }

                // The primary specialist is looked up in the person list and cast to
                // DentistObject, and its Name fills the professional column.
                var gp = (PrireRel.General.DentistObject)personDataListGp.GetDataObjectByKey(actObj.PrimarySpecialistId.ToString());
                row["FagPerson"] = gp.Name.ToString();
                row["Notat"] = actObj.Notes != null ? actObj.Notes : "";
                if (actObj.LastModifiedDateTime.HasValue)
                {
                    // The time is stored as a DateTime; the else branch leaves the value empty.
                    row["AendretDato"] = actObj.LastModifiedDateTime.Value;
                }
                else
                {
                    // DBNull is how a DataTable stores a missing value in a DateTime column.
                    row["AendretDato"] = DBNull.Value;
                }
                // The local area is reached through the district: the district's ClinicId is the
                // key into the local area list.
                var district = (DistrictObject)districtDataList.GetDataObjectByKey(actObj.PrimaryDistrictId.ToString());
                var localArea = (LocalAreaObject)localAreaDataList.GetDataObjectByKey(district.ClinicId.ToString());
                row["LokalOmraade"] = localArea.Name != null ? localArea.Name : "";

                // Distrikt takes the name of the district found by the same PrimaryDistrictId key.
                var district2 = (DistrictObject)districtDataList.GetDataObjectByKey(actObj.PrimaryDistrictId.ToString());
                row["Distrikt"] = district2.Name != null ? district2.Name : "";

                // Appending "" turns the participant count into text for the string column.
                row["AntalDeltagere"] = actObj.NrOfParticipants + "";

                row["BeskrivelseTekst"] = actObj.BookingText;

                row["KoerebogFra"] = actObj.TravelStarted;
                row["KoerebogVia"] = actObj.TravelVia;
                row["KoerebogTil"] = actObj.TravelEnded;

                try
                {
                    // This is the end counter minus the start counter, e.g. 1250 - 1200 gives
                    // "50".
                    row["KoertAfstand"] = (actObj.tripCounterEnd - actObj.tripCounterStart) + "";
                }
                catch
                {
                    // Any exception from the subtraction or the conversion leaves the distance
                    // cell empty.
                    row["KoertAfstand"] = "";
                }
           

                row["FamilieInformeretVia"] = actObj.PatientNotifiedVia != null ? actObj.PatientNotifiedVia : "";
                row["FamilieInformeretSvar"] = actObj.PatientResponse != null ? actObj.PatientResponse : "";

                // Without a notification the cell holds DateTime.MinValue; otherwise the value's
                // ToString() text is handed to the DateTime column, which converts it.
                row["FamilieInformeretDato"] = actObj.PatientNotified == null ? (object)DateTime.MinValue : actObj.PatientNotified.ToString();

                dt.Rows.Add(row);
            }
        }
    }
}
