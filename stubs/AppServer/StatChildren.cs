// Stand-in for the application server's search of the local statistics (FindStatChildren, 023's
// LocalStatisticsUIP): the stored children that meet the statistics criteria; and for the
// procedure of its report Børn i perioden (GetChildStatistics), their rows.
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
            return Matching(stores, criteria)
                .Select(c => new XElement("statChild", Fields.Select(f => new XElement(f, EntityStore.Value(c, f) ?? ""))))
                .ToList();
        }

        /// <summary>
        /// The answer of the criteria's storedProcedure, one childStatisticResult per column (its
        /// name, and its values joined by ","): for Børn_i_perioden (the report template
        /// "Børn i perioden.rpt") the CPR number (ddmmyy-xxxx), first name, last name and birth date
        /// (dd-MM-yyyy) of each child Find finds, a row per child; nothing for another procedure.
        /// </summary>
        public static List<XElement> Statistics(Stores stores, XElement criteria)
        {
            if (EntityStore.Value(criteria, "storedProcedure") != "Børn_i_perioden")
            {
                return new List<XElement>();
            }
            List<XElement> children = Matching(stores, criteria).ToList();
            Func<string, Func<XElement, string>, XElement> column = (name, value) => new XElement("childStatisticResult",
                new XElement("name", name), new XElement("data", string.Join(",", children.Select(value))));
            return new List<XElement>
            {
                column("CPR-nr.", c => (EntityStore.Value(c, "cpr") ?? "").Length == 10 ? EntityStore.Value(c, "cpr").Insert(6, "-") : EntityStore.Value(c, "cpr") ?? ""),
                column("Fornavn", c => EntityStore.Value(c, "firstName") ?? ""),
                column("Efternavn", c => EntityStore.Value(c, "lastName") ?? ""),
                column("Fødselsdato", c => Matcher.TryDate(EntityStore.Value(c, "birthDay") ?? "", out DateTime day) ? day.ToString("dd-MM-yyyy") : "")
            };
        }

        private static IEnumerable<XElement> Matching(Stores stores, XElement criteria)
        {
            return stores["child"].Records
                .Where(c => new[] { "localarea", "district", "healthcarePerson", "archived" }.All(f => Given(criteria, f) == null || Matcher.SameValue(EntityStore.Value(c, f) ?? "", Given(criteria, f))))
                .Where(c => Within(EntityStore.Value(c, "birthDay"), Given(criteria, "birthDayIntervalFrom"), Given(criteria, "birthDayIntervalTo")));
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
