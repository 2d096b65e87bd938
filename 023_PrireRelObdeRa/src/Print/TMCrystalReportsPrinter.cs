/*
 * Prints, previews and exports Crystal Reports templates, filling them from DataSets built out of
 * journal, activity, continuation, statistics and growth-chart objects. Most entry points wrap
 * their data in a DataSet and call selectAndPrintReport. That method lists a folder's *.rpt files
 * through GetReports, asks the user to choose when there is more than one, and passes the chosen
 * path to StandardPrint. A single ReportDocument, cReport, is shared by every step: GetReports
 * loads each template into it to read its summary, and StandardPrint, GetJournalPdf and the
 * preview and save handlers reload or read it. Calls on one instance must therefore not overlap.
 */
using System;
using CrystalDecisions.CrystalReports.Engine;
using System.Data;
using System.Drawing;
using PrireRel.ObdeRa;
using PrireRel.Configuration;
using System.Collections;
using System.Collections.Generic;
using PrireRel.ObdeRa.Print.DataSets;
using log4net;

using PrireRel.ObdeRa.Data;



using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Print
{
    public class TMCrystalReportsPrinter
    {
        #region Private Properties
        /// <summary>
        /// Shared report engine object; whichever template was loaded last is the one that gets
        /// printed, previewed or saved.
        /// </summary>
        private ReportDocument cReport;
        private PrireRel.General.Keyword GlobalSettings;
        private string _PrintingTemplates;
        /// <summary>
        /// Holds one ReportSummaryInfo per template found by the last GetReports call, in the same
        /// order as the combo items, so a combo index selects the matching entry here.
        /// </summary>
        internal ArrayList ALReports;
        /// <summary>
        /// Summary metadata of one template plus its bare file name; stored boxed in ALReports and
        /// cast back on every read.
        /// </summary>
        private struct ReportSummaryInfo
        {
            public string Author;
            public string Keywords;
            public string Comments;
            public string Title;
            public string Subject;
            public string FileName;

            public ReportSummaryInfo(string Author, string Keywords, string Comments,
              string Title, string Subject, string FileName)
            {
                this.Author = Author;
                this.Keywords = Keywords;
                this.Comments = Comments;
                this.Title = Title;
                this.Subject = Subject;
                this.FileName = FileName;
            }

        }
        #endregion Private Properties
        #region Public Properties
        internal string PrintingTemplates
        {
            get { return _PrintingTemplates; }
            set { _PrintingTemplates = value; }
        }

        private IPrinterConfig config = PrireRel.Configuration.Statics.TMCPrinterConfig;
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// When true, StandardPrint called with no printer name writes a PDF into
        /// exportDirectoryPath instead of opening the preview; ExportReport sets it.
        /// </summary>
        private bool export = false;
        private string exportDirectoryPath;

        #endregion Public Properties
        #region Constructor
        /// <summary>
        /// Reads the template root from the PrintingTemplates item of the GlobalSettings keyword;
        /// an empty value makes the path builders fall back to PrintHelper.ReportsPath or a
        /// relative Reports folder.
        /// </summary>
        internal TMCrystalReportsPrinter()
        {
            GlobalSettings = DataManagerFactory.keywordManager.GetKeyword("GlobalSettings");
            PrintingTemplates = GlobalSettings.GetItemValue("PrintingTemplates");

            log.Debug("Initializing TMCrystalReportsPrinter (PrintingTemplates: " + PrintingTemplates + ")");
            
            try
            {
                ALReports = new ArrayList();
                cReport = new ReportDocument();
            }
            catch (Exception e)
            {
                // Logged, then rethrown with its original stack, so construction fails instead of
                // returning an object without an engine.
                log.Error("An error occurred during initialization of TMCrystalReportsPrinter", e);
                throw;
            }
        }
        #endregion Constructors

        #region Public Methods

        /// <summary>
        /// The items are only logged here; the report is filled from the ContinuationDataSet built
        /// on them, using a template from the Continuation folder.
        /// </summary>
        internal void PrintContinuation(ContinuationItem[] contItems)
        {
            DataSet ds = new DataSet();
            foreach(ContinuationItem contItem in contItems)
            {
                log.Debug("Printing patient journal continuation: " + contItem.ContinuationCategoryAsString + " " + contItem.ContinuationTypeAsString);
            }
            
            ds = new ContinuationDataSet(contItems);
            selectAndPrintReport(ds, "Continuation", "", "");
        }

        internal void PrintActivities(IEnumerable<PrireRel.ObdeRa.Activity.DL.ActivityObject> actItems)
        {
        	var ds = new DataSet();
        
        	var ActPatientCpr = "";
        	var ActDocumentedBy = "";
            var title = "Activity";
             

            foreach (var actItem in actItems)
            {
            	// An empty Cpr is logged as placeholder text; a null Cpr passes this check and
            	// becomes an empty string through the null-coalescing operator.
            	if (actItem.PatientCpr != "")
            	{
            		ActPatientCpr = actItem.PatientCpr ?? "";
            	}

            	else
            	{
            		ActPatientCpr = "no patient Cpr";
            	}
            
            	// A DocumentedBy of -1 is treated as having no documenting user.
            	if (actItem.DocumentedBy != -1)
            	{
            		ActDocumentedBy = actItem.DocumentedBy.ToString();
            	}

            	else
            	{
            		ActDocumentedBy = "no creator";
            	}
            	
                log.Debug("Printing patient journal continuation: " + ActPatientCpr + " " + ActDocumentedBy);
            }

            // The loop above only feeds the debug log; the report data comes from this
            // ActivityDataSet, built on the same items.
            ds = new ActivityDataSet(actItems);

            selectAndPrintReport(ds, title, "", "");
        }

        /// <summary>
        /// Prints with null options, which are passed unchanged to ChildJournalDataSet.
        /// </summary>
        internal void PrintJournal(Child.DL.ChildObject myPatient)
        {
            PrintJournal(myPatient, null);
        }
        internal void PrintJournal(Child.DL.ChildObject myPatient, ChildJournalPrintOptions childJournalPrintOptions)
        {
            // A null child prints nothing and logs nothing, whereas the parent overload logs a
            // warning.
            if (myPatient != null)
            {
                log.Debug("Printing child journal: " + myPatient.FirstName + " " + myPatient.LastName);
                DataSet ds;
                ds = new ChildJournalDataSet(myPatient, childJournalPrintOptions);
                
                selectAndPrintReport(ds, "Journal", "", "");
            }
        }
        internal void PrintJournal(Parent.DL.ParentObject parentObject)
        {
            if (parentObject == null)
            {
                log.Warn("print aborted, no parent object provided.");
                return;
            }
            log.Debug("Printing parent journal: " + parentObject.FirstName + " " + parentObject.LastName);
            selectAndPrintReport(new ParentJournalDataSet(parentObject), "ParentJournal", "", "");
        }

        /// <summary>
        /// Uses the given report file directly, with no template selection; the output follows
        /// StandardPrint's rules for an empty printer name.
        /// </summary>
        internal void PrintChildStatistics(PrireRel.ObdeRa.Child.DL.ChildStatisticResultObject[] res, string reportFileName)
        {
            DataSet ds = new ChildStatisticDataSet(res);
            StandardPrint(reportFileName, ds);
        }

        internal byte[] GetJournalPdf(Child.DL.ChildObject child)
        {
            return GetJournalPdf(child, null);
        }

        /// <summary>
        /// Builds the child journal PDF in memory from the first template in ReportsPath\Journal\
        /// instead of printing it. A message box appears when that folder does not hold exactly one
        /// template.
        /// </summary>
        internal byte[] GetJournalPdf(Child.DL.ChildObject child, ChildJournalPrintOptions childJournalPrintOptions)
        {
            var dataSet = new ChildJournalDataSet(child, childJournalPrintOptions);
            string folderName = "Journal";
            string folder = PrintHelper.ReportsPath + @"\" + folderName + @"\";
            
            var rs =new ReportSelector();
            
            GetReports(rs.comboBoxReports, folder);
            if (rs.comboBoxReports.Items.Count != 1) {
                System.Windows.Forms.MessageBox.Show("Der opstod fejl i søgningen efter rapporter i folderen '" + folder + "'.");  
            }

            string reportName = folder + ((ReportSummaryInfo)ALReports[0]).FileName;
            cReport.Load(reportName, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy);
            cReport.SetDataSource(dataSet);

            var exportOptions =cReport.ExportOptions;
            exportOptions.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat;
            exportOptions.ExportDestinationType=CrystalDecisions.Shared.ExportDestinationType.NoDestination;
			
            var stream = cReport.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat);
            
            // The byte array is sized by an int, so a stream longer than Int32.MaxValue cannot be
            // copied and is rejected.
            if (stream.Length > Int32.MaxValue) throw new ApplicationException("Journal PDF fra CrystalReports er for stor.");
            
            var byteSize = (int)stream.Length;
            var bytes = new byte[byteSize];
            stream.Read(bytes, 0, byteSize);

            return bytes;
        }

        /// <summary>
        /// Returns the full path of the template the user picks, or of the only template when there
        /// is just one, or null after a message or a cancelled dialog. It appends folderName and a
        /// backslash to PrintingTemplates itself, so the property keeps the longer path afterwards:
        /// C:\T\ with Journal leaves C:\T\Journal\.
        /// </summary>
        private string selectReport(string folderName)
        {
            if (PrintingTemplates == "")
            {
                PrintingTemplates = @"Reports\" + folderName + @"\";
            }
            else
            {
                PrintingTemplates = PrintingTemplates + folderName + @"\";
            }

            var rs= new ReportSelector();
            GetReports(rs.comboBoxReports, PrintingTemplates);
            try
            {
                if (rs.comboBoxReports.Items.Count > 1)
                {
                    // Selecting the first entry and calling the handler once fills the detail
                    // fields before the dialog opens; the subscription keeps them in step while
                    // the user browses.
                    rs.comboBoxReports.SelectedIndex = 0;
                    rs.IndexChanged += new EventHandler(rs_IndexChanged);
                    rs_IndexChanged(rs, null);
                    if (rs.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                    {
						return PrintingTemplates + ((ReportSummaryInfo)ALReports[rs.comboBoxReports.SelectedIndex]).FileName;
                    }
                    // Removing a freshly created delegate works because delegates compare equal by
                    // target and method; this line is reached only when the dialog is not
                    // confirmed.
                    rs.IndexChanged -= new EventHandler(rs_IndexChanged);
                }
                else
                {
                    if (rs.comboBoxReports.Items.Count == 1)
                    {
						return PrintingTemplates + ((ReportSummaryInfo)ALReports[0]).FileName;
                    }
					else 
					{
                    	System.Windows.Forms.MessageBox.Show("Der opstod fejl i søgningen efter rapporter i folderen '" + PrintingTemplates + "'.");  
					}
                }
            }
            catch (Exception e)
            {
                System.Windows.Forms.MessageBox.Show("Der findes ingen rapporter i folderen '" + PrintingTemplates + "'. " + e.Message);  
            }
            return null;
        }

        /// <summary>
        /// Joins reportFileName to PrintingTemplates, or to ReportsPath when that is empty, with a
        /// backslash, and stores the result back in PrintingTemplates. It prints that file if it
        /// exists and otherwise shows its path in a message.
        /// </summary>
        private void printReport(DataSet ds, string reportFileName, string printer, string papersource)
        {
            if (PrintingTemplates == "")
            {
                PrintingTemplates = PrintHelper.ReportsPath + @"\" + reportFileName;
            }
            else
            {
                PrintingTemplates = PrintingTemplates + @"\" + reportFileName;
            }
            log.Debug("Printing from report file name : " + PrintingTemplates);
            var fileInfo = new System.IO.FileInfo(this.PrintingTemplates);
            if (fileInfo.Exists)
            {
                StandardPrint(fileInfo.FullName, ds, printer, papersource);
            }
            else
            {
                System.Windows.Forms.MessageBox.Show("Rapporten " + this.PrintingTemplates + " findes ikke.");  
            }
        }


        /// <summary>
        /// Puts this instance into export mode and runs the normal template selection, so
        /// StandardPrint writes the chosen template as a PDF into directoryPath rather than
        /// previewing it.
        /// </summary>
        public void ExportReport(DataSet ds, string directoryPath, string reportTemplateFolderName)
        {
            export = true;
            exportDirectoryPath = directoryPath;
            
            selectAndPrintReport(ds, reportTemplateFolderName, "", "");
        }

        /// <summary>
        /// The template folder is the configured root plus folderName when PrintingTemplates is
        /// set, so that root must end in a backslash; otherwise it is ReportsPath\folderName\. For
        /// example, C:\T\ with Journal gives C:\T\Journal\, and an empty root with ReportsPath C:\R
        /// gives C:\R\Journal\. Unlike selectReport, this method leaves PrintingTemplates
        /// unchanged.
        /// </summary>
        private void selectAndPrintReport(DataSet ds, string folderName, string printer, string papersource)
        {
            string templateFolder;
            if (PrintingTemplates == "")
            {
                templateFolder = PrintHelper.ReportsPath + @"\" + folderName + @"\";
            }
            else
            {
                templateFolder = PrintingTemplates + folderName + @"\";
            }

            log.Debug($"Initializing Report Selector using reports found at: {templateFolder}");
            var rs = new ReportSelector();
            GetReports(rs.comboBoxReports, templateFolder);
            log.Debug("Finished intializing Report Selector. Number of reports loaded: " + ALReports.Count);
            // With no templates the user is told and nothing is bound or printed.
            if (rs.comboBoxReports.Items.Count == 0) {
                System.Windows.Forms.MessageBox.Show("Der findes ingen rapporter i folderen '" + templateFolder + "'. ");  
                return;
            }
            
            // With several templates the user picks one in the ReportSelector dialog, and Cancel
            // prints nothing; with exactly one, it prints without asking.
            if (rs.comboBoxReports.Items.Count > 1)
            {
                rs.comboBoxReports.SelectedIndex = 0;
                rs.IndexChanged += new EventHandler(rs_IndexChanged);
                rs_IndexChanged(rs, null);
                if (rs.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    StandardPrint(templateFolder + ((ReportSummaryInfo)ALReports[rs.comboBoxReports.SelectedIndex]).FileName, ds, printer, papersource);
                }
                rs.IndexChanged -= new EventHandler(rs_IndexChanged);
            }
            else
            {
                if (rs.comboBoxReports.Items.Count == 1)
                {
                    StandardPrint(templateFolder + ((ReportSummaryInfo)ALReports[0]).FileName, ds, printer, papersource);
                }
                else
                    System.Windows.Forms.MessageBox.Show("Der opstod fejl i søgningen efter rapporter i folderen '" + templateFolder + "'.");  
            }
        }

        internal void StandardPrint(string ReportName, DataSet ds)
        {
            StandardPrint(ReportName, ds, "", "");
        }

        /// <summary>
        /// Loads the template into cReport, binds the data, then sends the output to one of three
        /// places: a named printer, a PDF file in export mode, or the preview window. With a
        /// printer name, it prints only when PaperSource names one of that printer's sources;
        /// otherwise, or when PaperSource is empty, it falls back to the preview. Failures on the
        /// printer branch are logged as warnings and not rethrown.
        /// </summary>
        internal void StandardPrint(string ReportName, DataSet ds, string PrinterName, string PaperSource)
        {
            cReport.Load(ReportName, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy);
            cReport.SetDataSource(ds);
            if (PrinterName != "")
            {
                try
                {
                    if (PaperSource != "")
                    {
                        var SourceFounded = false;
                        var prtSettings = new System.Drawing.Printing.PrinterSettings();
                        prtSettings.PrinterName = PrinterName;

                        // Each source whose SourceName equals PaperSource triggers a print of one
                        // collated copy covering pages 1 to 999999.
                        foreach (System.Drawing.Printing.PaperSource PaperSourceName in prtSettings.PaperSources)
                        {
                            if (PaperSourceName.SourceName.ToString() == PaperSource)
                            {
                                cReport.PrintOptions.PrinterName = PrinterName;
                                cReport.PrintOptions.CustomPaperSource = PaperSourceName;
                                cReport.PrintToPrinter(1, true, 1, 999999);
                                SourceFounded = true;
                            }
                        }
                        
                        if (!SourceFounded)
                        {
                            previewPrint();
                        }
                    }
                    else
                    {
                        previewPrint();
                    }
                }
                catch (Exception ex)
                {
                    log.Warn("Den valgte printer er ikke tilgængelig. " + ex.Message);
                }
            }
            else if (export)
            {
                // Creates the export folder on demand. The file is named from GetCpr's result, so
                // a childCpr value v gives "v - Journal.pdf" in that folder.
                if (!System.IO.Directory.Exists(exportDirectoryPath))
                {
                    System.IO.Directory.CreateDirectory(exportDirectoryPath);
                }

                var cpr = GetCpr(ds);
                var path = System.IO.Path.Combine(exportDirectoryPath, cpr + " - Journal.pdf");

                var crExportOptions = new CrystalDecisions.Shared.ExportOptions();
                var crDiskFileDestinationOptions = new CrystalDecisions.Shared.DiskFileDestinationOptions();
                crDiskFileDestinationOptions.DiskFileName = path;
            
                var crExportOpt= cReport.ExportOptions;
                crExportOpt.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat;
                crExportOpt.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile;
                crExportOpt.DestinationOptions = crDiskFileDestinationOptions;
                
                cReport.Export();
            }
            else
            {
                previewPrint();
            }
        }

        /// <summary>
        /// Reads the first row of the patient table (childCpr column), then the first row of the
        /// parent table (Cpr column). A DataSet with neither table yields "none", so its export
        /// file is "none - Journal.pdf".
        /// </summary>
        private string GetCpr(DataSet ds)
        {
            if (ds.Tables.Contains("patient")) return ds.Tables["patient"].Rows[0]["childCpr"].ToString();
            if (ds.Tables.Contains("parent")) return ds.Tables["parent"].Rows[0]["Cpr"].ToString();
            return "none";
        }

        /// <summary>
        /// Opens the viewer window non-modally on the shared cReport and wires its save-as-PDF
        /// picture to saveAsPDF. Show returns at once, so the window stays open after this method
        /// ends.
        /// </summary>
        private void previewPrint()
        {
            var printerSelector = new PrinterSelector();
            printerSelector.crystalReportViewerMain.ReportSource = cReport;
            printerSelector.pictureBoxSaveAsPDF.Click += pictureBoxSaveAsPDF_Click;
            
            printerSelector.Show();

        }

        private void pictureBoxSaveAsPDF_Click(object sender, EventArgs e)
        {
            saveAsPDF();
        }

        public const string PDF_SAVE_FILTER = "Adobe PDF Files (*.pdf) |*.pdf";

        /// <summary>
        /// Asks for a target file, defaulting to the report's Name, and exports cReport there as a
        /// PDF. A failed export is reported only by a message box, and cancelling the dialog does
        /// nothing.
        /// </summary>
        private void saveAsPDF()
        {
            System.Windows.Forms.SaveFileDialog saveReport = new System.Windows.Forms.SaveFileDialog();
            
            saveReport.Filter = PDF_SAVE_FILTER;
            saveReport.FilterIndex = 0;
            saveReport.RestoreDirectory = true;
            saveReport.FileName = cReport.Name; 
            if (saveReport.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                try
                {
                    var crExportOptions = new CrystalDecisions.Shared.ExportOptions();
                    var crDiskFileDestinationOptions = new CrystalDecisions.Shared.DiskFileDestinationOptions();
                    crDiskFileDestinationOptions.DiskFileName = saveReport.FileName;
                
                    var crExportOpt= cReport.ExportOptions;
                    crExportOpt.ExportFormatType = CrystalDecisions.Shared.ExportFormatType.PortableDocFormat;
                    crExportOpt.ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile;
                    crExportOpt.DestinationOptions = crDiskFileDestinationOptions;
                    
                    crDiskFileDestinationOptions.DiskFileName = saveReport.FileName;
                    cReport.Export();
                }
                catch
                {
                    System.Windows.Forms.MessageBox.Show("Rapporten blev ikke gemt.");
                }
            }
        }

        /// <summary>
        /// Maps a source name to Crystal's PaperSource value. Enum.Parse accepts member names and
        /// numeric strings; anything else shows a message and yields Auto.
        /// </summary>
        private int GetPaperSourceId(string SourceName)
        {
            int myPaperSourceId = (int)CrystalDecisions.Shared.PaperSource.Auto;
            try
            {
                myPaperSourceId = (int)System.Enum.Parse(typeof(CrystalDecisions.Shared.PaperSource), SourceName);
                return myPaperSourceId;
            }
            catch
            {
                System.Windows.Forms.MessageBox.Show("Den valgte papirkilde (" + SourceName +  ") er ikke tilgængelig!");
            }
            return myPaperSourceId;
        }

        /// <summary>
        /// True for one or more digits and nothing else: "12" gives true, while "" and "1a" give
        /// false.
        /// </summary>
        private bool IsNumeric(string subject)
        {
            return System.Text.RegularExpressions.Regex.IsMatch(subject, @"^\d+$");
        }

        /// <summary>
        /// Fills the combo and ALReports from every *.rpt file in filepath, adding one pair per
        /// file in the same order. Paths are built by plain concatenation, so filepath must end in
        /// a separator. Each template is loaded into cReport to read its summary, so cReport holds
        /// the last file afterwards. An error such as a missing folder shows its message and keeps
        /// whatever was added before it.
        /// </summary>
        private void GetReports(PrireRel.Controls.ComboBox CB, string filepath)
        {
            ALReports.Clear();
            try
            {
                System.IO.DirectoryInfo di = new System.IO.DirectoryInfo(filepath);
                foreach (System.IO.FileInfo fileInfo in di.GetFiles("*.rpt"))
                {
                    log.Debug($"Start loading Crystal Report (temporary copy): '{filepath}{fileInfo.Name}'...");
                    cReport.Load(filepath + fileInfo.Name, CrystalDecisions.Shared.OpenReportMethod.OpenReportByTempCopy);
                    log.Debug($"Finished loading Crystal Report: '{filepath}{fileInfo.Name}'.");

                    // The combo shows the report title, or the file name when the title is null or
                    // empty.
                    if (cReport.SummaryInfo.ReportTitle == null || cReport.SummaryInfo.ReportTitle == "")
                    {
                        CB.Items.Add(fileInfo.Name);
                    }
                    else
                    {
                        CB.Items.Add(cReport.SummaryInfo.ReportTitle);
                    }

                    ReportSummaryInfo rsi = new ReportSummaryInfo(cReport.SummaryInfo.ReportAuthor, cReport.SummaryInfo.KeywordsInReport,
                         cReport.SummaryInfo.ReportComments, cReport.SummaryInfo.ReportTitle, cReport.SummaryInfo.ReportSubject, fileInfo.Name);

                    ALReports.Add(rsi);
                }
            }
            catch(Exception e)
            {
                System.Windows.Forms.MessageBox.Show(e.Message);
            }
        }
        
        /// <summary>
        /// Dumps every table, row and column value of a DataSet to the debug log.
        /// </summary>
        private void PrintRows(DataSet myDataSet)
        {
            foreach (DataTable tbl in myDataSet.Tables)
            {
                DataRow dr;
                
                log.Debug("*********************************");
                log.Debug("Table name: " + tbl.TableName);
                log.Debug("*********************************");
                
                for(int i=0;i<tbl.Rows.Count;i++)
                {
                    log.Debug("---------------------------------");
                    dr=tbl.Rows[i];
                
                    foreach (DataColumn dc in tbl.Columns)
                    {
                        log.Debug(dc.ColumnName + ": " + dr[dc.ColumnName]);
                    }
                }
            }
 
        }

        /// <summary>
        /// Writes the DataSet's data to Print.xml and its schema to Print.xsd, both relative to the
        /// process's current directory; failures are only logged.
        /// </summary>
        private void CreateXML(DataSet myDataSet)
        {
            try
            {
                var myXmlDoc = new System.Xml.XmlDocument();
                myXmlDoc.LoadXml(myDataSet.GetXml());
                myXmlDoc.Save("Print.xml");
                myDataSet.WriteXmlSchema("Print.xsd");
            }
            catch (Exception exc)
            {
                log.Error("Creating XML document failed: " + exc.Message);
            }
        }

       

        #endregion Public Methods
        #region Event Handling Methods
 
        /// <summary>
        /// Copies the selected template's author, keywords, comments and subject into the dialog;
        /// the title is already the combo text. This relies on the combo items and ALReports
        /// sharing one order.
        /// </summary>
        private void rs_IndexChanged(object sender, EventArgs e)
        {
            ReportSelector myRS = (ReportSelector)sender;
            ReportSummaryInfo myRSI;
            myRSI = (ReportSummaryInfo)ALReports[myRS.comboBoxReports.SelectedIndex];
            myRS.textBoxAuthor.Text = myRSI.Author;
            myRS.textBoxKeywords.Text = myRSI.Keywords;
            myRS.richTextBoxComments.Text = myRSI.Comments;
            myRS.textBoxSubject.Text = myRSI.Subject;
        }
        #endregion

        /// <summary>
        /// Packs the child, the chart image and its data points into a DataSetGrowthChart and
        /// prints it using a template from the GrowthChart folder.
        /// </summary>
        internal void PrintGrowthChart(Child.DL.ChildObject child, Image image, IEnumerable<Child.BM.GrowthChart.JournalSchemaGrowthChartDataObject> items)
        {
            var ds = new DataSetGrowthChart();
            ds.AddContent(child, image, items);
            selectAndPrintReport(ds, "GrowthChart", "", "");
        }
    }
}
