using System;
using System.Data;
using System.Reflection;
using PrireRel.ObdeRa.Child.BM.BOEL;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
    /// <summary>
    /// The development schema's tables of the child journal: one table per visit stage
    /// (developmentA1..D1) and one per BOEL screening (boel1, boel2). Each table has one column
    /// per public property the schema's data object declares, and at most one row.
    /// </summary>
    public static class DevelopmentDataSet
    {
        public static DataTable CreateA1DataTable() { return CreateDataTable("developmentA1", typeof(JournalSchemaDevelopmentSchemaDataObject)); }
        public static DataTable CreateB1DataTable() { return CreateDataTable("developmentB1", typeof(JournalSchemaDevelopmentSchemaDataObject)); }
        public static DataTable CreateC1DataTable() { return CreateDataTable("developmentC1", typeof(JournalSchemaDevelopmentSchemaDataObject)); }
        public static DataTable CreateD1DataTable() { return CreateDataTable("developmentD1", typeof(JournalSchemaDevelopmentSchemaDataObject)); }
        public static DataTable CreateBOEL1DataTable() { return CreateDataTable("boel1", typeof(JournalSchemaBOELDataObject)); }
        public static DataTable CreateBOEL2DataTable() { return CreateDataTable("boel2", typeof(JournalSchemaBOELDataObject)); }

        /// <summary>
        /// The development array holds the A1, B1, C1 and D1 visits in that order and the BOEL
        /// array the first and second screening; either array and any entry may be null.
        /// </summary>
        public static void DataSetPopulate(JournalSchemaDevelopmentSchemaDataObject[] development, JournalSchemaBOELDataObject[] boel,
            DataTable a1, DataTable b1, DataTable c1, DataTable d1, DataTable boel1, DataTable boel2)
        {
            DataTable[] developmentTables = { a1, b1, c1, d1 };
            for (int i = 0; development != null && i < development.Length && i < developmentTables.Length; i++)
            {
                AddRow(developmentTables[i], development[i]);
            }

            DataTable[] boelTables = { boel1, boel2 };
            for (int i = 0; boel != null && i < boel.Length && i < boelTables.Length; i++)
            {
                AddRow(boelTables[i], boel[i]);
            }
        }

        private static PropertyInfo[] Properties(Type type)
        {
            return type.GetProperties(BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly);
        }

        private static DataTable CreateDataTable(string name, Type type)
        {
            DataTable table = new DataTable(name);
            foreach (PropertyInfo property in Properties(type))
            {
                if (property.CanRead && property.GetIndexParameters().Length == 0)
                {
                    table.Columns.Add(property.Name, property.PropertyType == typeof(DateTime) ? typeof(DateTime) : typeof(string));
                }
            }
            return table;
        }

        private static void AddRow(DataTable table, object schema)
        {
            if (schema == null)
            {
                return;
            }

            DataRow row = table.NewRow();
            foreach (DataColumn column in table.Columns)
            {
                object value = schema.GetType().GetProperty(column.ColumnName).GetValue(schema, null);
                if (value is NullableTypes.NullableBoolean)
                {
                    row[column] = FormatHelper.GetCheckMark((NullableTypes.NullableBoolean)value);
                }
                else if (value != null)
                {
                    row[column] = column.DataType == typeof(DateTime) ? value : value.ToString();
                }
            }
            table.Rows.Add(row);
        }
    }
}
