using System.Collections.Generic;
using System.Linq;
using PrireRel.Data;
using PrireRel.General;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.LocalArea.DL
{
    /// <summary>
    /// LocalAreaDataManager
    /// </summary>
    public class LocalAreaDataManager : ClinicManager
    {
        /// <summary>
        /// Contructor
        /// </summary>
        public LocalAreaDataManager()
        {
        }

        /// <summary>
        /// GetNewDataObject
        /// </summary>
        /// <returns>LocalAreaObject</returns>
        protected override DataObject GetNewDataObject()
        {
            // Makes the manager produce LocalAreaObject instances, so loaded rows expose
            // ActiveDistricts and ActivePersons.
            return new LocalAreaObject();
        }
    }

    /// <summary>
    /// LocalAreaObject
    /// </summary>
    public class LocalAreaObject : ClinicObject
    {
        /// <summary>
        /// Returns a list of active districts based on starttime and endtime.
        /// </summary>
        /// <param name="districtDataManager">The datamanager.</param>
        /// <returns></returns>
        public IEnumerable<DistrictObject> ActiveDistricts(DataManager districtDataManager)
        {
            // The base class returns chair objects, so each one is cast to DistrictObject; the
            // cast throws if an element is not a DistrictObject.
            return ActiveChairs(districtDataManager).Cast<DistrictObject>().ToList();
        }

        /// <summary>
        /// Returns a list of active persons based on starttime and endtime.
        /// </summary>
        /// <param name="personDataManager">The datamanager.</param>
        /// <returns></returns>
        public IEnumerable<PersonObject> ActivePersons(DataManager personDataManager)
        {
            // The result is materialized with ToList so callers get a fixed snapshot, and the cast
            // throws if an element is not a PersonObject.
            return ActiveDentists(personDataManager).Cast<PersonObject>().ToList();
        }
    }
}
