/*
 * Holds one patient's activities as a DataTable named "activity" for printing. AddActivities
 * queries the activities whose patientId equals the parent object's EntityId. For each one it
 * resolves the type, status, specialist and local area, and adds one row that includes the
 * patient's age at the activity's start.
 */
using System;
using System.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Parent.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
    public class ActivityDataTable : DataTable
    {
        public ActivityDataTable()
            : base("activity")
        {
            Columns.Add("dato", typeof(DateTime));
            Columns.Add("datoStart", typeof(DateTime));
            Columns.Add("datoEnd", typeof(DateTime));
            Columns.Add("type", typeof(string));
            Columns.Add("status", typeof(string));
            Columns.Add("healthcareVisitor", typeof(string));
            Columns.Add("note", typeof(string));
            Columns.Add("localArea", typeof(string));
            Columns.Add("age", typeof(string));
        }

        internal void AddActivities(ParentObject parentObject)
        {
            // Only activities matching this patient's EntityId are returned; if there are none, no
            // rows are added.
            var activityObjects = DataManagerFactory.activityDataManager.GetDataList(new SingleFieldFilter("patientId", parentObject.EntityId));
            var activityTypes = DataManagerFactory.activityTypeDataManager.GetDataList();
            var bookingStatus = DataManagerFactory.keywordManager.GetKeyword("bookingStatus");
            var personDataListGp = DataManagerFactory.personDataManager.GetDataList();

            foreach (ActivityObject actObj in activityObjects)
            {
                var row = NewRow();

                // Both dato and datoStart take StartTime.
                row["dato"] = actObj.StartTime;
                row["datoStart"] = actObj.StartTime;
                row["datoEnd"] = actObj.EndTime;
                row["type"] = ((ActivityTypeObject)activityTypes.GetDataObjectByKey(actObj.TypeId.ToString())).Description;
                row["status"] = bookingStatus.GetItemText(actObj.StatusId.ToString());
                row["healthcareVisitor"] = ((PrireRel.General.DentistObject)personDataListGp.GetDataObjectByKey(actObj.PrimarySpecialistId.ToString())).Name;
                // District and local area are loaded by id for each activity, not from a preloaded
                // list; the district's ClinicId is the key for the local area.
                var district = (PrireRel.ObdeRa.District.DL.DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(actObj.PrimaryDistrictId.ToString());
                var localArea = (PrireRel.ObdeRa.LocalArea.DL.LocalAreaObject)DataManagerFactory.localAreaDataManager.GetObjectByID(district.ClinicId.ToString());
                row["note"] = actObj.Notes;
                row["localArea"] = localArea.Name;
                // The age is text produced by AgeCalculator from the parent's Cpr and the
                // activity's StartTime.
                row["age"] = PrireRel.Framework.AgeCalculator.AgeToString(parentObject.Cpr, actObj.StartTime);
                Rows.Add(row);
            }
        }
    }
}
