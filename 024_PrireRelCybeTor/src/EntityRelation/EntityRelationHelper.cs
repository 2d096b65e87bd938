/*
 * Keeps the booking-inclusion flag of a relation between two patients the same in both directions.
 * The public method writes the patient-to-relation row and then the reversed row. Each write goes
 * through the internal method, which updates an existing row or creates a missing one.
 */
using PrireRel.Data.Filters;
using PrireRel.EntityRelation.DL;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.EntityRelation
{
    public class EntityRelationHelper
    {
        public static void SetIncludedForBooking(int patientId, int relationId, bool value)
        {
            SetIncludedForBookingInternal(patientId, relationId, value);
            SetIncludedForBookingInternal(relationId, patientId, value);
        }

        private static void SetIncludedForBookingInternal(int patientId, int relationId, bool value)
        {
            var filterList = new PrireRel.Data.DataFilterList
            {
                new SingleFieldFilter("masterId", patientId),
                new SingleFieldFilter("slaveId", relationId)
            };
            // Takes the first row matching this master and slave pair; the null check below covers
            // the case where no row matches.
            var masterSlaveObject = (EntityRelationObject)DataManagerFactory.EntityRelationDataManager.GetDataList(filterList).First;
            if (masterSlaveObject != null)
            { // Object already exists
                // Leaves Update uncalled when the stored flag already equals value, so no write
                // happens.
                if (masterSlaveObject.ToBeIncluded != value)
                { // Just update the value
                    masterSlaveObject.ToBeIncluded = value;
                    DataManagerFactory.EntityRelationDataManager.Update(masterSlaveObject);
                }
            }
            else
            { // Object doesn't exist yet
                // A missing row is created even when value is false, so both directions always end
                // up with a row.
                masterSlaveObject = new EntityRelationObject
                {
                    MasterId = patientId,
                    SlaveId = relationId,
                    ToBeIncluded = value
                };
                DataManagerFactory.EntityRelationDataManager.Create(masterSlaveObject);
            }
        }
    }
}
