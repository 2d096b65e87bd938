/*
 * Saves column headers per configuration name and restores them given the set of possible columns.
 */
namespace PrireRel.Configuration
{
    using System.Windows.Forms;

    public interface IListViewConfigProvider
    {
        ColumnHeader[] GetColumns(string ConfigName, ColumnHeader[] PossibleColumns);
        void SetColumns(string ConfigName, ColumnHeader[] Columns);
    }
}
