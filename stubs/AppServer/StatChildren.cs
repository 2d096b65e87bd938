// Stand-in for the application server's search of the local statistics (FindStatChildren, 023's
// LocalStatisticsUIP): the stored children that meet the statistics criteria.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public static class StatChildren
    {
        private static readonly string[] Fields = { "childId", "cpr", "firstName", "lastName", "localarea", "healthcarePerson", "district" };

        /// <summary>
        /// The stored children of the criteria's local area, district, healthcare person and
        /// archived state (each where given) born from birthDayIntervalFrom to birthDayIntervalTo
        /// (both included, each where given), as statChild objects.
        /// </summary>
        public static List<XElement> Find(Stores stores, XElement criteria)
        {
            return stores["child"].Records
                .Where(c => new[] { "localarea", "district", "healthcarePerson", "archived" }.All(f => Given(criteria, f) == null || Matcher.SameValue(EntityStore.Value(c, f) ?? "", Given(criteria, f))))
                .Where(c => Within(EntityStore.Value(c, "birthDay"), Given(criteria, "birthDayIntervalFrom"), Given(criteria, "birthDayIntervalTo")))
                .Select(c => new XElement("statChild", Fields.Select(f => new XElement(f, EntityStore.Value(c, f) ?? ""))))
                .ToList();
        }

        private static string Given(XElement criteria, string field)
        {
            string value = EntityStore.Value(criteria, field);
            return string.IsNullOrEmpty(value) ? null : value;
        }

        private static bool Within(string birthDay, string from, string to)
        {
            if (from == null && to == null)
            {
                return true;
            }
            if (!Matcher.TryDate(birthDay ?? "", out DateTime day))
            {
                return false;
            }
            return (from == null || (Matcher.TryDate(from, out DateTime start) && day >= start))
                && (to == null || (Matcher.TryDate(to, out DateTime end) && day <= end));
        }
    }
}
