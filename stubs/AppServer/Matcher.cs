// Stand-in for the application server's search: applies the find criteria of the protocol
// (README.md, "Find criteria") to the stored objects.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public static class Matcher
    {
        public const string ATTR_COMPARE = "compare";
        public const string ATTR_RANGE_START = "rangeStart";
        public const string ATTR_RANGE_END = "rangeEnd";
        public const string ATTR_MULTI = "multicompare";
        public const string MULTI_SPLIT = "$$$";

        private static readonly string[] DateFormats =
        {
            "yyyy-MM-dd HH:mm:ss.fff", "yyyy-M-d H:m:s.f", "yyyy-M-d H:m:s.ff", "yyyy-M-d H:m:s.fff", "yyyy-M-d H:m:s",
            "yyyy-M-d", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss.FFFFFFFK"
        };

        /// <summary>
        /// True when the record meets every criterion (all are ANDed). A criterion names a field;
        /// a field that no stored object of the entity carries is no field of the entity (a search
        /// flag such as intervalStart or forceClearCache) and is passed over, leaving the narrowing
        /// to the client's own filters. So is an empty criterion without attributes (a criteria
        /// item that is null).
        /// </summary>
        public static bool Matches(XElement record, IEnumerable<XElement> criteria, EntityStore store)
        {
            foreach (XElement criterion in criteria)
            {
                if (criterion.Value.Length == 0 && !criterion.HasElements && !criterion.HasAttributes)
                {
                    continue;
                }
                string field = criterion.Name.LocalName;
                XElement stored = record.Element(field);
                if (stored == null && !store.HasField(field) && field.EndsWith("Ids") && store.HasField(field.Substring(0, field.Length - 1)))
                {
                    // chairIds="3,5" asks for objects whose chairId is one of them
                    field = field.Substring(0, field.Length - 1);
                    stored = record.Element(field);
                }
                if (stored == null && !store.HasField(field))
                {
                    continue;
                }
                if (stored != null && stored.HasElements)
                {
                    continue;
                }
                if (!MatchesValue(stored?.Value ?? "", criterion))
                {
                    return false;
                }
            }
            return true;
        }

        public static bool MatchesValue(string value, XElement criterion)
        {
            string start = (string)criterion.Attribute(ATTR_RANGE_START);
            string end = (string)criterion.Attribute(ATTR_RANGE_END);
            if (start != null || end != null)
            {
                return InRange(value, start, end);
            }

            List<string> wanted = new List<string> { criterion.Value };
            string multi = (string)criterion.Attribute(ATTR_MULTI);
            if (multi != null)
            {
                wanted.AddRange(multi.Split(new[] { MULTI_SPLIT }, StringSplitOptions.None));
            }

            string compare = (string)criterion.Attribute(ATTR_COMPARE);
            if (compare != null && !compare.Equals("Exact", StringComparison.OrdinalIgnoreCase))
            {
                return wanted.Any(w => Compare(value, w, compare));
            }

            // Exact: a list of values ("1,2,3") matches any of them, and a stored list any of its parts.
            List<string> wantedParts = wanted.SelectMany(w => w.Contains(",") ? new[] { w }.Concat(w.Split(',')) : new[] { w }).ToList();
            IEnumerable<string> storedParts = value.Contains(",") ? new[] { value }.Concat(value.Split(',')) : new[] { value };
            return storedParts.Any(s => wantedParts.Any(w => SameValue(s, w)));
        }

        private static bool Compare(string value, string wanted, string compare)
        {
            switch (compare.ToLowerInvariant())
            {
                case "contains":
                    return value.IndexOf(wanted, StringComparison.OrdinalIgnoreCase) >= 0;
                case "startswith":
                    return value.StartsWith(wanted, StringComparison.OrdinalIgnoreCase);
                case "endswith":
                    return value.EndsWith(wanted, StringComparison.OrdinalIgnoreCase);
                default:
                    return SameValue(value, wanted);
            }
        }

        /// <summary>
        /// Text compares without regard to case; numbers by value ("7" = "7.0"); booleans as 1/0
        /// ("True" = "1").
        /// </summary>
        public static bool SameValue(string a, string b)
        {
            a = a.Trim();
            b = b.Trim();
            if (string.Equals(a, b, StringComparison.OrdinalIgnoreCase))
            {
                return true;
            }
            if (TryNumber(Bool(a), out decimal x) && TryNumber(Bool(b), out decimal y))
            {
                return x == y;
            }
            return false;
        }

        private static string Bool(string s)
        {
            if (s.Equals("true", StringComparison.OrdinalIgnoreCase)) return "1";
            if (s.Equals("false", StringComparison.OrdinalIgnoreCase)) return "0";
            return s;
        }

        private static bool InRange(string value, string start, string end)
        {
            if (value.Trim().Length == 0)
            {
                return false;
            }
            if (TryNumber(value, out decimal number)
                && (string.IsNullOrEmpty(start) || TryNumber(start, out _))
                && (string.IsNullOrEmpty(end) || TryNumber(end, out _)))
            {
                return (string.IsNullOrEmpty(start) || number >= ParseNumber(start))
                    && (string.IsNullOrEmpty(end) || number <= ParseNumber(end));
            }
            if (TryDate(value, out DateTime date))
            {
                return (string.IsNullOrEmpty(start) || (TryDate(start, out DateTime from) && date >= from))
                    && (string.IsNullOrEmpty(end) || (TryDate(end, out DateTime to) && date <= to));
            }
            return (string.IsNullOrEmpty(start) || string.Compare(value, start, StringComparison.OrdinalIgnoreCase) >= 0)
                && (string.IsNullOrEmpty(end) || string.Compare(value, end, StringComparison.OrdinalIgnoreCase) <= 0);
        }

        public static bool TryNumber(string s, out decimal number)
        {
            return decimal.TryParse(s.Trim().Replace(',', '.'), NumberStyles.Float, CultureInfo.InvariantCulture, out number);
        }

        private static decimal ParseNumber(string s)
        {
            TryNumber(s, out decimal number);
            return number;
        }

        public static bool TryDate(string s, out DateTime date)
        {
            s = s.Trim();
            return DateTime.TryParseExact(s, DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out date)
                || DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out date);
        }
    }
}
