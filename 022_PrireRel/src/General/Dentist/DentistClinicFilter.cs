/*
 * Filters dentists by clinic: the constructor passes the clinic id to the base single-field filter
 * under "clinicId", and IsIncluded reports whether any of a dentist's clinic relations carries
 * that id.
 */
#region

using System;
using PrireRel.Data;
using PrireRel.Data.Filters;
using System.Collections.Generic;

#endregion

namespace PrireRel.General.Dentist
{
    public class DentistClinicFilter : SingleFieldFilter
    {
        #region Constructors and Destructors

        public DentistClinicFilter(int clinicId)
            : base("clinicId", clinicId)
        {
        }

        #endregion

        #region Public Methods

        public override bool IsIncluded(DataObject DataObj)
        {
            DentistObject dentist = (DentistObject)DataObj;
            List<int> clinics = new List<int>();
            // A dentist saved without clinics has no relation list at all: never included.
            if (dentist.DentistClinicRelations == null)
            {
                return false;
            }

            foreach (DentistClinicRelationObject dentistClinic in dentist.DentistClinicRelations)
            {
                clinics.Add(dentistClinic.ClinicId);
            }

            // The filter value is parsed as an int on every call; a dentist related to clinics 4
            // and 7 passes a filter for 7 but not one for 5, and an empty relation list never
            // passes.
            if (clinics.Contains(Int32.Parse(Value)))
            {
                return true;
            }
            return false;
        }
        #endregion
    }
}
