/*
 * Adds primary-key columns and constraint-backed relations to ADO.NET DataSets, and names each
 * relation after the two columns it joins. Callers build tables with setPrimaryKey, add them to
 * one DataSet, and then link them with an addRelation overload.
 */
namespace PrireRel.CybeTor.Printing
{
    public class DataSetGeneratorHelper
    {
        /// <summary>
        /// Sets a column as the primary key
        /// </summary>
        /// <param name="myTable"> DataTable</param>
        /// <param name="columnName">the columnname </param>
        /// <param name="objType"> the type of the created column</param>
        /// <returns>the Datatable with a specified primary key</returns>
        internal static System.Data.DataTable setPrimaryKey(System.Data.DataTable myTable, string columnName, System.Type objType)
        {
            // The key column is appended after any existing columns, so on an empty table it
            // becomes column 0. An existing column with the same name makes Add throw.
            System.Data.DataColumn column = myTable.Columns.Add(columnName, objType);
            myTable.PrimaryKey = new System.Data.DataColumn[] { column };
            return myTable;
        }

        internal static System.Data.DataSet addRelation(System.Data.DataSet ds, System.Data.DataColumn parentColumn, System.Data.DataColumn childColumn)
        {
            // Passing true creates a unique constraint on the parent column and a foreign-key
            // constraint on the child column, so each later child row needs a matching parent row.
            System.Data.DataRelation dr = new System.Data.DataRelation(calcRelationName(parentColumn, childColumn), parentColumn, childColumn, true);
            ds.Relations.Add(dr);
            return ds;
        }

        internal static System.Data.DataSet addRelation(System.Data.DataSet ds, string parentTableName, string parentColumn, string childTableName, string childColumn)
        {
            // Both tables must already be in ds, because the Tables indexer returns null for an
            // unknown table name and this line then fails.
            System.Data.DataRelation newDataRelation = new System.Data.DataRelation(calcRelationName(ds.Tables[parentTableName].Columns[parentColumn], ds.Tables[childTableName].Columns[childColumn]), ds.Tables[parentTableName].Columns[parentColumn], ds.Tables[childTableName].Columns[childColumn], true);
            ds.Relations.Add(newDataRelation);
            return ds;
        }

        private static string calcRelationName(System.Data.DataColumn parentColumn, System.Data.DataColumn childColumn)
        {
            // Example: Patient.EntityId with Invoice.PatientId gives "Patient.EntityId ->
            // Invoice.PatientId". A second relation between the same two columns produces the same
            // name, which Relations.Add rejects.
            System.Text.StringBuilder nameBuilder = new System.Text.StringBuilder();
            nameBuilder.Append(parentColumn.Table.TableName);
            nameBuilder.Append(".");
            nameBuilder.Append(parentColumn.ColumnName);
            nameBuilder.Append(" -> ");
            nameBuilder.Append(childColumn.Table.TableName);
            nameBuilder.Append(".");
            nameBuilder.Append(childColumn.ColumnName);
            return nameBuilder.ToString();
        }
    }

}
