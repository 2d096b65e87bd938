/*
 * The first Export is the interactive entry point. It turns LeavingSchool away with a message,
 * asks for a folder and passes the folder to the second Export, discarding its return value. The
 * second Export gathers rows in a dictionary keyed by schema title, with one CsvExportData per
 * title. Add creates that entry the first time a title appears. The second Export then creates the
 * folder and writes each entry to "<title>.csv". Infant covers five visit schemas and PreSchool
 * covers one. Any other type adds no rows, still creates the folder and returns an empty list.
 */
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Export.DKSJ;
using PrireRel.ObdeRa.Print.DataSets;

namespace PrireRel.ObdeRa.Export
{
    /// <summary>
    /// Writes the statistics export of the chosen children into a folder the user picks: one CSV
    /// file per schema of the export type (named after the schema), with one row per child who has
    /// that schema filled in.
    /// </summary>
    public class StatisticsExportHelper
    {
        public void Export(IEnumerable<ChildObject> children, StatisticsExportTypes statisticsExportType)
        {
            if (statisticsExportType == StatisticsExportTypes.LeavingSchool)
            {
                // No export schema of the leaving-school data exists.
                MessageBox.Show("denne funktion er ikke implementeret endnu.", "Info");
                return;
            }

            using (var folderBrowserDialog = new FolderBrowserDialog())
            {
                // If the user cancels or closes the folder dialog, nothing is written.
                if (folderBrowserDialog.ShowDialog() != DialogResult.OK)
                    return;
                Export(children, statisticsExportType, folderBrowserDialog.SelectedPath);
            }
        }

        /// <summary>
        /// Returns the files written; a schema that none of the children has gives no file.
        /// </summary>
        public List<string> Export(IEnumerable<ChildObject> children, StatisticsExportTypes statisticsExportType, string directoryPath)
        {
            // Rows for the same title from different children end up in one file, with one row per
            // child.
            var files = new Dictionary<string, CsvExportData>();
            foreach (ChildObject child in children)
            {
                // Each schema is checked on its own for every child, so one child can add a row to
                // as many as five files.
                if (statisticsExportType == StatisticsExportTypes.Infant)
                {
                    var establishingVisitation = FormatHelper.GetEstablishingVisitation(child);
                    if (establishingVisitation != null)
                        Add(files, etableringsbesoegSchema.SchemaTitel, new etableringsbesoegSchema().genSchemaCsv(child, establishingVisitation, null, null));

                    var maternityVisit = FormatHelper.GetMaternityVisitSchema(child);
                    if (maternityVisit != null)
                        Add(files, barselsbesoegSchema.SchemaTitel, new barselsbesoegSchema().genSchemaCsv(child, maternityVisit, null));

                    var twoToThreeMonthVisit = FormatHelper.GetTwoToThreeMonthVisitSchema(child);
                    if (twoToThreeMonthVisit != null)
                        Add(files, levemaaned2_3Schema.SchemaTitel, new levemaaned2_3Schema().genSchemaCsv(child, twoToThreeMonthVisit, null, null));

                    var fourToSixMonthVisit = FormatHelper.GetFourToSixMonthVisitSchema(child);
                    if (fourToSixMonthVisit != null)
                        Add(files, levemaaned4_6Schema.SchemaTitel, new levemaaned4_6Schema().genSchemaCsv(child, fourToSixMonthVisit, null, null));

                    var eightToTenMonthVisit = FormatHelper.GetEightToTenMonthVisitSchema(child);
                    if (eightToTenMonthVisit != null)
                        Add(files, levemaaned8_10Schema.SchemaTitel, new levemaaned8_10Schema().genSchemaCsv(child, eightToTenMonthVisit, null, null));
                }
                else if (statisticsExportType == StatisticsExportTypes.PreSchool)
                {
                    var preSchoolHealth = FormatHelper.GetPreSchoolHealthDataObject(child);
                    if (preSchoolHealth != null)
                    {
                        var schema = new undersoegelseObservationerSkolebarnSchema();
                        // Only the pre-school health data decides whether the row is added; the
                        // introductory schooling data is passed in just as it was fetched.
                        Add(files, schema.SchemaTitel, schema.genSchemaCsv(child, FormatHelper.GetIntroductorySchoolingDataObject(child), preSchoolHealth));
                    }
                }
            }

            var written = new List<string>();
            // CreateDirectory creates any missing parent folders and does nothing if the folder
            // already exists.
            Directory.CreateDirectory(directoryPath);
            // The order of the returned paths follows the dictionary's enumeration order.
            foreach (KeyValuePair<string, CsvExportData> file in files)
            {
                // The schema title becomes the file name unchanged, and Write replaces any file
                // already at that path.
                string path = Path.Combine(directoryPath, file.Key + ".csv");
                file.Value.Write(path);
                written.Add(path);
            }
            return written;
        }

        private static void Add(Dictionary<string, CsvExportData> files, string schemaTitel, CsvRowData row)
        {
            // The first row for a title creates its CsvExportData; later rows are added to the
            // same one.
            if (files.ContainsKey(schemaTitel) == false)
                files.Add(schemaTitel, new CsvExportData());
            files[schemaTitel].AddRow(row);
        }
    }
}
