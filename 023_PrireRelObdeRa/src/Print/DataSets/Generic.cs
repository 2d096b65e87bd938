/*
 * Reflection-based helpers that build DataTables from object properties, fill them, and link
 * tables with named relations. addColumns derives a table's columns from a type's public
 * properties, and populateRows reads the same properties from an instance into one new row, so a
 * table built by the first fits the rows of the second. Both skip any property whose name also
 * exists on PrireRel.Data.DataObject. The keyed populateRows depends on the primary key set by
 * addColumns or setPrimaryKey to drop duplicate rows.
 */
using System;
using System.Linq;
using System.Text;
using System.Data;
using System.Reflection;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;
using PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema;

using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Group.DL;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
    class Generic
    {

        /// <summary>
        /// Adds a new column and makes it the table's only primary key, replacing any earlier key;
        /// Columns.Add throws if a column with that name already exists.
        /// </summary>
        internal static DataTable setPrimaryKey(DataTable myTable, string columnName, Type objType)
        {
            DataColumn col = myTable.Columns.Add(columnName, objType);
            myTable.PrimaryKey = new DataColumn[] { col };
            return myTable;
        }

        internal static DataSet addRelation(DataSet ds, DataColumn parentColumn, DataColumn childColumn)
        {
            // Passing true creates constraints: a unique constraint on the parent column and a
            // foreign key on the child column, so child values with no matching parent row are
            // rejected.
            DataRelation rel = new DataRelation(calcRelationName(parentColumn, childColumn), parentColumn, childColumn, true);
            ds.Relations.Add(rel);
            return ds;
        }

        /// <summary>
        /// Works like the column overload, but first resolves both columns in ds by table and
        /// column name.
        /// </summary>
        internal static DataSet addRelation(DataSet ds, string parentTableName, string parentColumn, string childTableName, string childColumn)
        {
            DataRelation rel = new DataRelation(calcRelationName(ds.Tables[parentTableName].Columns[parentColumn], ds.Tables[childTableName].Columns[childColumn]),
                                                ds.Tables[parentTableName].Columns[parentColumn], ds.Tables[childTableName].Columns[childColumn], true);
            ds.Relations.Add(rel);
            return ds;
        }

        /// <summary>
        /// The key column is chosen by comparing property names with PrimaryKey; if none matches,
        /// this call gives the table no primary key.
        /// </summary>
        public static DataTable addColumns(DataTable myTable, String PrimaryKey, Type ObjType)
        {
            foreach (var child in ObjType.GetProperties())
            {
                // Properties whose names also exist on DataObject are skipped, so members shared
                // with that base type do not become columns.
                if (typeof(PrireRel.Data.DataObject).GetProperty(child.Name) == null)
                {
                    if (child.Name == PrimaryKey)
                    {
                        // The column takes the property's CLR type; DataColumn does not accept
                        // Nullable<T>, so such a property makes Add throw.
                        DataColumn col = myTable.Columns.Add(child.Name, child.PropertyType);
                        myTable.PrimaryKey = new DataColumn[] { col };
                    }
                    else
                        myTable.Columns.Add(child.Name, child.PropertyType);
                }
            }
            return myTable;
        }

        /// <summary>
        /// Builds names such as "child.id -&gt; journal.childId", which must be unique within a
        /// DataSet's Relations.
        /// </summary>
        private static string calcRelationName(DataColumn parentColumn, DataColumn childColumn)
        {
            StringBuilder myBuilder = new StringBuilder();
            myBuilder.Append(parentColumn.Table.TableName);
            myBuilder.Append(".");
            myBuilder.Append(parentColumn.ColumnName);
            myBuilder.Append(" -> ");
            myBuilder.Append(childColumn.Table.TableName);
            myBuilder.Append(".");
            myBuilder.Append(childColumn.ColumnName);
            return myBuilder.ToString();
        }

        private static readonly log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        public static DataTable populateRows(object myObj, System.Data.DataTable myTable)
        {

            Type myTyp = myObj.GetType();
            DataRow row = myTable.NewRow();
            foreach (var child in myTyp.GetProperties())
            {

                if (typeof(PrireRel.Data.DataObject).GetProperty(child.Name) == null)
                {


                    try
                    {
                        // A failed assignment (no such column, an incompatible value, or a getter
                        // that throws) is caught and logged; the column keeps its default and the
                        // row is still added.
                        row[child.Name] = child.GetValue(myObj, new object[0]);
                    }
                    catch
                    {
                        // The logging is wrapped in a second try because reading the value for the
                        // log can throw for the same reason the first read did.
                        try
                        {
                            log.Warn("Populating row failed in table: " + myTable.TableName);                   
                            log.Warn("Column name: " + child.Name);                      
                            log.Warn("Value name: " + child.GetValue(myObj, new object[0]));
                        }
                        catch
                        {
                            log.Warn("Populating row failed in table: " + myTable.TableName);
                            log.Warn("Column name: " + child.Name);                     
                        }
                    }
                }
            }
            myTable.Rows.Add(row);
            return myTable;
        }

        /// <summary>
        /// Adds the row only if the PrimaryKey property yields a non-null value and no row with
        /// that key exists yet, so populating the same object twice gives a single row.
        /// </summary>
        public static DataTable populateRows(object myObj, System.Data.DataTable myTable, string PrimaryKey)
        {

            Type myTyp = myObj.GetType();
            DataRow row = myTable.NewRow();
            Object Key = null;
            foreach (var child in myTyp.GetProperties())
            {

                if (typeof(PrireRel.Data.DataObject).GetProperty(child.Name) == null)
                {
                    try
                    {
                        Object objValue = child.GetValue(myObj, new object[0]);
                        row[child.Name] = objValue;
                        if (child.Name == PrimaryKey)
                            Key = child.GetValue(myObj, new object[0]);
                    }
                    catch
                    {
                        try
                        {
                            log.Warn("Populating row failed in table: " + myTable.TableName);
                            log.Warn("Column name: " + child.Name);
                            log.Warn("Value name: " + child.GetValue(myObj, new object[0]));
                        }
                        catch
                        {
                            log.Warn("Populating row failed in table: " + myTable.TableName);
                            log.Warn("Column name: " + child.Name);
                        }
                    }
                }
            }




            // Rows.Find needs the table to have a primary key; without one it throws
            // MissingPrimaryKeyException.
            if (Key != null)
                if (myTable.Rows.Find(Key) == null)
                    myTable.Rows.Add(row);

            return myTable;
        }

    }
}
