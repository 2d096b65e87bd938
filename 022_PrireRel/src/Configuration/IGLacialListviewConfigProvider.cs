/*
 * Stores list-view layout per configuration name: the column order as a sequence of names, and the
 * sort column with its direction returned through an out flag.
 */
namespace PrireRel.Configuration
{
    using System.Collections.Generic;
    using System.Windows.Forms;

    public interface IGLacialListviewConfigProvider
    {
        IEnumerable<string> GetColumnOrder(string configName);
        void SetColumnOrder(string configName, IEnumerable<string> value);
        void SetSortColumn(string configName, string columnName, bool sortAscending);
        string GetSortColumn(string configName, out bool sortAscending);
    }
}
