/*
 * Collects one CSV row as header-to-value pairs, cleaning each value and giving repeated headers
 * unique numbered names so that rows can be merged and read back by header.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace PrireRel.ObdeRa.Export
{
    public class CsvRowData
    {
        private readonly Dictionary<string, string> _values = new Dictionary<string, string>();

        public void AddValue(string header, string value)
        {
            // Null or blank values become empty; other values lose surrounding whitespace and then
            // any trailing separator characters.
            string cleanValue = string.IsNullOrWhiteSpace(value) ? string.Empty : value.Trim().TrimEnd(CsvExportData.Separator);

            if (_values.ContainsKey(header) == false)
            {
                _values.Add(header, cleanValue);
                return;
            }
 
            // Adding "Name" three times stores the keys Name, Name_1 and Name_2.
            int trailingNumber = 1;
            while(_values.ContainsKey(string.Format("{0}_{1}", header, trailingNumber)))
            {
                trailingNumber++;
            }

            _values.Add(string.Format("{0}_{1}", header, trailingNumber), cleanValue);
        }

        public void AddMultiple(CsvRowData trailingRow)
        {
            foreach (KeyValuePair<string, string> valuePair in trailingRow._values)
            {
                // Going through AddValue renames any header that clashes with one already in this
                // row.
                AddValue(valuePair.Key, valuePair.Value);
            }
        }

        public List<string> Headers => _values.Keys.ToList();

        public string GetValue(string header)
        {
            // A missing header gives an empty cell instead of throwing.
            if (_values.ContainsKey(header) == false)
            {
                return string.Empty;
            }

            return _values[header];
        }
    }
}
