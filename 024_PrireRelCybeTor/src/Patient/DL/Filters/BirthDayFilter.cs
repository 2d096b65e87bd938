/*
 * Keeps patients whose date, derived from the Cpr value, falls between two dates.
 * SetCriteriaValues encodes the range as one "ageInterval" criteria item, and IsIncluded applies
 * the same range to a loaded patient.
 */
using System;
using PrireRel.Data.Filters;
using PrireRel.Data;
using PrireRel.Framework;
using System.Reflection;
using log4net;

namespace PrireRel.CybeTor.Patient.DL.Filters
{
    public class BirthDayFilter : DataFilter 
    {
        private DateTime _birthdatestart;
        private DateTime _birthdateend;

        public ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        public BirthDayFilter(DateTime birthdatestart, DateTime birthdateend)
        {
            _birthdatestart = birthdatestart;
            _birthdateend = birthdateend;
        }

        public override void SetCriteriaValues(ref DataObject Criteria)
        {
            // A start of 5 March 2001 and an end of 31 January 2002 give "20010305-20020131".
            string dateInterval =
                _birthdatestart.ToString("yyyyMMdd") + "-" +
                _birthdateend.ToString("yyyyMMdd");
            Criteria.SetItem("ageInterval", dateInterval);
        }

        public override bool IsIncluded(DataObject DataObj)
        {
            DateTime date = PrireRel.Framework.AgeCalculator.CprToDate(((PatientObject)DataObj).Cpr);

            // Both bounds are inclusive, and the DateTime comparison also weighs the time of day
            // held by each bound.
            if (date < _birthdatestart) return false;

            if (date > _birthdateend) return false;

            return true;
        }
    }
}
