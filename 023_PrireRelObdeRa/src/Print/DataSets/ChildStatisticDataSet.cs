/*
 * Lays out statistic results as two tables of 35 string columns each. "Headers" holds one row of
 * result names, and "Content" holds the values with one column per result. The record constructor
 * fills both tables by position, so result i goes to column i in each table. It rejects more
 * results than there are columns.
 */
using System.Data;
using PrireRel.Framework.Exceptions;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// Dataset used for child statistic
    /// </summary>
    class ChildStatisticDataSet : DataSet
    {
        public const string TABLE_HEADERS = "Headers";
        public const string TABLE_CONTENT = "Content";

        /// <summary>
        /// Both tables always get this many columns; columns beyond the number of results stay
        /// DBNull.
        /// </summary>
        public const int MAX_COLUMNS = 35;

        // To build field names from
        private const string FIELD_PREFIX_HEADER = "Header";
        private const string FIELD_PREFIX_CONTENT = "Content";

        public ChildStatisticDataSet()
            : base("ChildStatistic")
        {
            DataSet thisDataSet = this;
            
            DataTable content = new DataTable(TABLE_CONTENT);
            DataTable headers = new DataTable(TABLE_HEADERS);

            for (int i = 1; i <= MAX_COLUMNS; i++)
            {
                // Each name is the prefix plus a two-digit number; for example, i = 7 gives
                // "Content07" and "Header07".
                content.Columns.Add(FIELD_PREFIX_CONTENT + i.ToString("00"), typeof(string));
                headers.Columns.Add(FIELD_PREFIX_HEADER + i.ToString("00"), typeof(string));
            }
            
            thisDataSet.Tables.Add(content);
            thisDataSet.Tables.Add(headers);
        }

        public ChildStatisticDataSet(ChildStatisticResultObject[] res)
            : this()
        {
            // More than 35 results raise DefaultException before any row is added.
            if (res.Length > MAX_COLUMNS)
            {
                throw new DefaultException("A maximum of " + MAX_COLUMNS + " column(s) is supported!");
            }

            DataSet thisDataSet = this;

            DataTable headers = thisDataSet.Tables[thisDataSet.Tables.IndexOf(TABLE_HEADERS)];
            DataRow headerRow = headers.NewRow();
            int i = 0;
            foreach (ChildStatisticResultObject obj in res)
            {
                headerRow[i] = obj.Name;
                i++;
            }
            headers.Rows.Add(headerRow);

            DataTable content = thisDataSet.Tables[thisDataSet.Tables.IndexOf(TABLE_CONTENT)];
            // The number of content rows comes from the first result's Data count, so every result
            // needs at least that many entries. For example, three results of 12 entries each give
            // 12 rows with three filled cells.
            for (int j = 0; j < res[0].Data.Count; j++)
            {
                DataRow row = content.NewRow();
                int k = 0;
                foreach (ChildStatisticResultObject obj in res)
                {
                    row[k] = obj.Data[j];
                    k++;
                }
                content.Rows.Add(row);
            }
        }
    }
}
