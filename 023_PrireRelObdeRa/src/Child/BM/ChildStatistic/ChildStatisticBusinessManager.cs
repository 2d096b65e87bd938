/*
 * Turns optional area, district, person and birth-date filters into one StatChildCriteriaObject
 * and builds a ChildStatisticResult from thirty stored-procedure calls. The public overload fills
 * and logs the criteria, then hands it to the private overload. That overload queries the child
 * data manager once per procedure number from 1 to 30 and passes each returned array to the setter
 * with the same number. Procedure names come from GetStoredProcedureName, so the number used in a
 * call and the setter it feeds must stay aligned. GetChildStatisticResultOld runs the same thirty
 * queries in a loop but delivers them together as one dictionary keyed by procedure number.
 */
using System;
using System.Collections.Generic;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using log4net;
using System.Reflection;

namespace PrireRel.ObdeRa.Child.BM.ChildStatistic
{
    class ChildStatisticBusinessManager
    {
        private static readonly ILog log =
     LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);


        /// <summary>
        /// Any null argument leaves the matching criteria field unset, so it keeps whatever value
        /// the StatChildCriteriaObject constructor gives it.
        /// </summary>
        public static ChildStatisticResult GetChildStatisticResult(int? localAreaId, int? districtId, int? personId, DateTime? from, DateTime? to)
        {
            StatChildCriteriaObject criteria = new StatChildCriteriaObject();
            if (localAreaId.HasValue)
            {
                criteria.LocalArea = localAreaId.Value;
            }
            if (districtId.HasValue)
            {
                criteria.District = districtId.Value;
            }
            if (personId.HasValue)
            {
                criteria.HealthcarePerson = personId.Value;
            }
            if (from.HasValue)
            {
                // Drops the time of day so the range starts at midnight: a from value at 14:30
                // becomes 00:00:00.000 of the same day.
                criteria.BirthDayIntervalFrom = new DateTime(from.Value.Year, from.Value.Month, from.Value.Day, 0, 0, 0,0);
            }
            if (to.HasValue)
            {
                // Pushes the end to the last millisecond of its day, 23:59:59.999, so a from and a
                // to on the same day cover that whole day instead of a partial range.
                criteria.BirthDayIntervalTo = new DateTime(to.Value.Year, to.Value.Month, to.Value.Day, 23,59,59,999);
            }
            // The logged values are read back from the criteria, so they show what was actually
            // set, including untouched values for null arguments.
            log.Debug("-------criteria generated -------");
            log.Debug("localarea : "+criteria.LocalArea);
            log.Debug("district : " + criteria.District);
            log.Debug("person: " + criteria.HealthcarePerson);
            log.Debug("date from: " + criteria.BirthDayIntervalFrom);
            log.Debug("date to: " + criteria.BirthDayIntervalTo);

            // The argument is a StatChildCriteriaObject, so this call resolves to the private
            // overload rather than recursing into this method.
            return GetChildStatisticResult(criteria);
        }

        /// <summary>
        /// Pads the number to at least two digits: 7 gives sp_Healthcare07 and 30 gives
        /// sp_Healthcare30.
        /// </summary>
        private static string GetStoredProcedureName(int i)
        {
            return "sp_Healthcare"+i.ToString("00");
        }

        /// <summary>
        /// Runs procedures 1 to 30 in ascending order and keeps each result array under its
        /// procedure number, so SetChildStatisticsOld receives all thirty entries at once.
        /// </summary>
        private static ChildStatisticResult GetChildStatisticResultOld(StatChildCriteriaObject criteria)
        {
            var results = new Dictionary<int, ChildStatisticResultObject[]>();

            for (var i = 1; i <= 30; i++)
            {
                results[i] = DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i));
            }

            var childStatisticResult = new ChildStatisticResult();
            childStatisticResult.SetChildStatisticsOld(results);

            return childStatisticResult;
        }

        /// <summary>
        /// Queries each procedure separately and stores its array through a dedicated setter, so
        /// results reach ChildStatisticResult one by one rather than as a dictionary.
        /// </summary>
        private static ChildStatisticResult GetChildStatisticResult(StatChildCriteriaObject criteria)
        {
            var childStatisticResult = new ChildStatisticResult();

            // Shared counter: each i++ passes the current value and then advances, so the first
            // call uses 1, the second uses 2, and so on.
            var i = 1;

            // Line order is what pairs setter NN with procedure NN; moving, removing or inserting
            // a line shifts every later procedure onto the wrong setter.
            childStatisticResult.SetChildStatistics01(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics02(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics03(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics04(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics05(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics06(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics07(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics08(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics09(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics10(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics11(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics12(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics13(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics14(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics15(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics16(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics17(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics18(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics19(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics20(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics21(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics22(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics23(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics24(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics25(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics26(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics27(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics28(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            childStatisticResult.SetChildStatistics29(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));
            // The last call consumes 30, matching the loop bound in GetChildStatisticResultOld; i
            // ends at 31 and is not read again.
            childStatisticResult.SetChildStatistics30(DataManagerFactory.childDataManager.GetChildStatistics(criteria, GetStoredProcedureName(i++)));

            return childStatisticResult;
        }
    }
}
