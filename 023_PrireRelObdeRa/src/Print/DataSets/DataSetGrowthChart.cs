/*
 * Builds the data set that the growth chart report reads, with its three tables and their columns
 * created in the constructor. AddContent fills them in one pass from the child, the rendered chart
 * and the measurements. Each call appends rows and clears nothing, so a second call gives a second
 * patient row.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using PrireRel.Framework;
using PrireRel.ObdeRa.Child.BM.GrowthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI.GrowthChart;

namespace PrireRel.ObdeRa.Print
{
    /// <summary>
    /// Data of the growth chart report: the child ("patient"), the drawn chart as a PNG image
    /// ("chart") and one row per measurement ("growth", the columns of the journal's growth table).
    /// </summary>
    public class DataSetGrowthChart : DataSet
    {
        public DataSetGrowthChart() : base("DataSetGrowthChart")
        {
            DataTable patient = Tables.Add("patient");
            patient.Columns.Add("childCpr", typeof(string));
            patient.Columns.Add("name", typeof(string));

            DataTable chart = Tables.Add("chart");
            chart.Columns.Add("image", typeof(byte[]));

            DataTable growth = Tables.Add("growth");
            growth.Columns.Add("weightInKg", typeof(double));
            growth.Columns.Add("headCircimference", typeof(double));
            growth.Columns.Add("heightInCm", typeof(double));
            growth.Columns.Add("meassurementDate", typeof(DateTime));
            growth.Columns.Add("note", typeof(string));
            growth.Columns.Add("bmi", typeof(string));
            growth.Columns.Add("age", typeof(string));
        }

        public void AddContent(ChildObject child, Image image, IEnumerable<JournalSchemaGrowthChartDataObject> items)
        {
            // The first and last names are joined with one space, so "Anna" and "Berg" become
            // "Anna Berg".
            Tables["patient"].Rows.Add(child.Cpr, child.FirstName + " " + child.LastName);

            // With no image the chart table stays empty.
            if (image != null)
            {
                using (MemoryStream stream = new MemoryStream())
                {
                    // ToArray returns every byte written, whatever the stream's position, so the
                    // PNG is copied whole into the row.
                    image.Save(stream, ImageFormat.Png);
                    Tables["chart"].Rows.Add(stream.ToArray());
                }
            }

            foreach (JournalSchemaGrowthChartDataObject item in items)
            {
                // Rows.Add maps values by position, so this order must follow the column order in
                // the constructor. BMI and age are stored as ready-made text.
                Tables["growth"].Rows.Add(item.WeightInKg, item.HeadCircumference, item.HeightInCm, item.MeassurementDate, item.Note,
                    GrowthChartUIHelper.CalculateBMIAsString(item), AgeCalculator.AgeToString(child.Cpr, item.MeassurementDate));
            }
        }
    }
}
