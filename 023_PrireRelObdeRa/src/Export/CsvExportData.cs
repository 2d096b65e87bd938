using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace PrireRel.ObdeRa.Export
{
    /// <summary>
    /// The rows of one CSV export file. The header line holds every header of every row, in the
    /// order they first appear; a row without a header's value leaves that field empty.
    /// </summary>
    public class CsvExportData
    {
        /// <summary>
        /// The field separator, the same as ExportSchema's.
        /// </summary>
        public const char Separator = ';';

        private readonly List<CsvRowData> _rows = new List<CsvRowData>();

        public int Count => _rows.Count;

        public void AddRow(CsvRowData row)
        {
            _rows.Add(row);
        }

        public List<string> Headers
        {
            get
            {
                var headers = new List<string>();
                foreach (CsvRowData row in _rows)
                {
                    headers.AddRange(row.Headers.Where(header => headers.Contains(header) == false));
                }
                return headers;
            }
        }

        public void Write(string path)
        {
            List<string> headers = Headers;
            var lines = new List<string>();
            lines.Add(string.Join(Separator.ToString(), headers));
            foreach (CsvRowData row in _rows)
            {
                lines.Add(string.Join(Separator.ToString(), headers.Select(header => row.GetValue(header))));
            }
            File.WriteAllLines(path, lines, Encoding.UTF8);
        }
    }
}
