/*
 * Fills Crystal Reports templates with generated DataSets and sends them to a configured printer
 * or to an on-screen viewer. A print call builds a template folder from the PrintingTemplates
 * setting plus a subfolder name. It loads each file there to list its summary info in a
 * ReportSelector, then takes the sole template or asks the user to pick one. StandardPrint loads
 * the choice into the one shared ReportDocument, binds the DataSet and prints on the tray matching
 * the configured name, else opens a preview that can export PDF. The shared ReportDocument and the
 * ALReports list are overwritten on each listing, so the selector's index must line up with
 * ALReports.
 */
using System;
using System.IO;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using System.Data;
using Microsoft.Win32;
using System.Reflection;
using PrireRel.CybeTor.Printing;
using System.Collections;
using System.Collections.Generic;
using System.Drawing.Printing;
using System.Text.RegularExpressions;
using PrireRel.General;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using System.Windows.Forms;
using System.Xml;


namespace PrireRel.CybeTor.Printing
{
	public class TMCrystalReportsPrinter
	{
		#region logging and tracing

		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
		#endregion logging and tracing

		/// <summary>
		/// Shared by listing and printing: GetReports loads every template into it to read summary
		/// info, so after listing it holds the last file until StandardPrint loads the chosen one;
		/// preview and PDF export use whatever it holds at that moment.
		/// </summary>
		private CrystalDecisions.CrystalReports.Engine.ReportDocument cReport;
		private PrireRel.General.Keyword GlobalSettings = null;
		/// <summary>
		/// Base template folder from the GlobalSettings keyword; an empty string means the relative
		/// Reports folder. selectReport and selectReportAndPrintX append the subfolder to this
		/// field itself, so each call extends the stored path, while selectReportAndPrint keeps its
		/// folder in a local.
		/// </summary>
		private string _PrintingTemplates = null;
		/// <summary>
		/// Supplies the printer name and paper source name used by both print entry points.
		/// </summary>
		private Configuration.IPrinterConfig config = Configuration.Statics.TMCPrinterConfig;

		internal string PrintingTemplates 
		{
			get{return this._PrintingTemplates;}
			set{this._PrintingTemplates = value;}
		}

		internal TMCrystalReportsPrinter()
		{
			// Settings are read once here, so a later change to the keyword is not seen by this
			// instance.
			GlobalSettings = DataManagerFactory.KeywordDataManager.GetKeyword("GlobalSettings");
			PrintingTemplates = GlobalSettings.GetItemValue("PrintingTemplates");
			cReport = new CrystalDecisions.CrystalReports.Engine.ReportDocument();
			// ALReports must exist before GetReports runs, since GetReports clears it first.
			ALReports = new ArrayList();
		}

		/// <summary>
		/// A null invoice prints nothing. The layout is picked from the "PRIDANIAInvoice" subfolder.
		/// </summary>
		internal void PrintPRIDANIAInvoice(PrireRel.CybeTor.Invoice.DL.InvoiceObject InvoiceObj,double[] valArr,bool WithoutGrant)
		{
			if (InvoiceObj == null) return;

			// valArr and WithoutGrant pass straight to the data-set generator; this class does not
			// inspect them.
			DataSet ds = PRIDANIAInvoiceDataSetGenerator.CreateAndPopulateDataSet(InvoiceObj,valArr,WithoutGrant);
			selectReportAndPrint(ds,"PRIDANIAInvoice",config.PrinterName,config.PrinterPaperSource);
		}

	

		/// <summary>
		/// Returns the full path of the chosen template, or null when the dialog is cancelled, no
		/// template is found or listing throws. Example: PrintingTemplates "T:\Rpt\" and folderName
		/// "Journal" give "T:\Rpt\Journal\" followed by the file name.
		/// </summary>
		private string selectReport(string folderName)
		{
			// NOTE!
			// Due to .net bug with labelprotection when multiple boundreportviewers exists at the
			// same time. A bug in .net has made it necessary to call selectReport when the selector has actually been opened (i.e. in the
			// showdialog method)
			if (PrintingTemplates == "")
			{
				// An empty setting falls back to a folder relative to the working directory.
				PrintingTemplates = (@"Reports\"+folderName+@"\");
			}
			else
			{
				PrintingTemplates = (PrintingTemplates+folderName+@"\");
			}
			
			
			PrireRel.CybeTor.Printing.ReportSelector reportSelector = new PrireRel.CybeTor.Printing.ReportSelector();
			GetReports(reportSelector.comboBoxReports,PrintingTemplates);
			try
			{
				// More than one template lets the user choose, exactly one is used without showing
				// the dialog, and none reports an error.
				if (reportSelector.comboBoxReports.Items.Count > 1)
				{
					reportSelector.comboBoxReports.SelectedIndex = 0;	//fixes NullReferenceException of subject textbox
					reportSelector.IndexChanged += new EventHandler(this.rs_IndexChanged);
					this.rs_IndexChanged(reportSelector, null); // Due to bug the first index changed will not occur.
					// therefore invoke it here
					if (reportSelector.ShowDialog() == DialogResult.OK)
					{
						// GetReports filled the combo and ALReports in the same order, so the
						// combo index picks the matching summary.
						return PrintingTemplates+((ReportSummaryInfo)ALReports[reportSelector.comboBoxReports.SelectedIndex]).FileName;
					}
					reportSelector.IndexChanged -= new EventHandler(rs_IndexChanged);
				}
				else if (reportSelector.comboBoxReports.Items.Count == 1)
				{
					return PrintingTemplates+((ReportSummaryInfo)ALReports[0]).FileName;
				}
				else
				{
					// Reached with zero items, for example an empty folder, or when GetReports
					// stopped on an exception before adding anything.
					System.Windows.Forms.MessageBox.Show("Der opstod fejl i søgningen efter rapporter i folderen '"+PrintingTemplates+"'.");
				}
			}
			catch(Exception e)
			{
				System.Windows.Forms.MessageBox.Show("Der findes ingen rapporter i folderen '"+PrintingTemplates+"'. "+e.Message);
			}
			
			return null;
		}


		private void selectReportAndPrint(DataSet ds,string folderName,string printer, string papersource)
		{
			selectReportAndPrint(ds,folderName,printer,papersource,false);
		}
		/// <summary>
		/// Builds the folder in the local path, so PrintingTemplates stays unchanged across
		/// repeated calls; PrintJournal relies on this when it prints several journals in a row
		/// from one instance. The preview flag is accepted but StandardPrint is called the same way
		/// either way.
		/// </summary>
		private void selectReportAndPrint(DataSet ds,string folderName,string printer, string papersource, bool preview)
		{
            // NOTE!
            // Due to .net bug with labelprotection when multiple boundreportviewers exists at the
            // same time. A bug in .net has made it necessary to call selectReport when the selector has actually been opened (i.e. in the
            // showdialog method)
            string path;
            if (PrintingTemplates == "")
            {
                path = (@"Reports\" + folderName + @"\");
            }
            else
            {
                path = (PrintingTemplates + folderName + @"\");
            }

            // A missing folder stops here with a message, and nothing is listed or printed.
            if (!Directory.Exists(path))
            {
                MessageBox.Show($"Kan ikke finde folder '{path}'.");
                return;
            }

            ReportSelector reportSelector = new ReportSelector();
            GetReports(reportSelector.comboBoxReports, path);
            try
            {
                // Stays null when the dialog is cancelled or the folder holds no templates, so
                // cancelling also ends in the search error message below.
                string reportFileName = null;

                if (reportSelector.comboBoxReports.Items.Count == 1)
                {
                    reportFileName = ((ReportSummaryInfo)ALReports[0]).FileName;
                }
                else if (reportSelector.comboBoxReports.Items.Count > 1)
                {
                    reportSelector.comboBoxReports.SelectedIndex = 0;   //fixes NullReferenceException of subject textbox
                    // Subscribed after index 0 is set and then invoked directly once, so the
                    // detail boxes show template 0 when the dialog opens and later selections
                    // update them.
                    reportSelector.IndexChanged += new EventHandler(rs_IndexChanged);
                    rs_IndexChanged(reportSelector, null); // Due to bug the first index changed will not occur.
                                                           // therefore invoke it here
                    if (reportSelector.ShowDialog() == DialogResult.OK)
                    {
                        reportFileName = ((ReportSummaryInfo)ALReports[reportSelector.comboBoxReports.SelectedIndex]).FileName;
                    }
                    // A new delegate for the same target and method compares equal, so this
                    // removes the handler added above.
                    reportSelector.IndexChanged -= new EventHandler(rs_IndexChanged);
                }

                if (!string.IsNullOrEmpty(reportFileName))
                {
                    // The folder path ends in a separator, so appending the bare file name stored
                    // by GetReports gives the full template path.
                    StandardPrint(path + reportFileName, ds, printer, papersource);
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show("Der opstod fejl i søgningen efter rapporter i folderen '" + path + "'.");
                }
            }
            catch (Exception e)
            {
                System.Windows.Forms.MessageBox.Show("Der findes ingen rapporter i folderen '" + path + "'. " + e.Message);
            }
        }

        /// <summary>
        /// Variant of selectReportAndPrint that prints inside each branch, has no folder check and
        /// appends the subfolder to the PrintingTemplates field itself.
        /// </summary>
        private void selectReportAndPrintX(DataSet ds, string folderName, string printer, string papersource)
        {
            // NOTE!
            // Due to .net bug with labelprotection when multiple boundreportviewers exists at the
            // same time. A bug in .net has made it necessary to call selectReport when the selector has actually been opened (i.e. in the
            // showdialog method)
            if (PrintingTemplates == "")
            {
                PrintingTemplates = (@"Reports\" + folderName + @"\");
            }
            else
            {
                PrintingTemplates = (PrintingTemplates + folderName + @"\");
            }

            ReportSelector reportSelector = new ReportSelector();
            GetReports(reportSelector.comboBoxReports, PrintingTemplates);
            try
            {
                if (reportSelector.comboBoxReports.Items.Count > 1)
                {
                    reportSelector.comboBoxReports.SelectedIndex = 0;	//fixes NullReferenceException of subject textbox
                    reportSelector.IndexChanged += new EventHandler(this.rs_IndexChanged);
                    this.rs_IndexChanged(reportSelector, null); // Due to bug the first index changed will not occur.
                    // therefore invoke it here
                    if (reportSelector.ShowDialog() == DialogResult.OK)
                    {
                        StandardPrint(PrintingTemplates + ((ReportSummaryInfo)ALReports[reportSelector.comboBoxReports.SelectedIndex]).FileName, ds, printer, papersource);
                    }
                    reportSelector.IndexChanged -= new EventHandler(rs_IndexChanged);
                }
                else if (reportSelector.comboBoxReports.Items.Count == 1)
                {
                    StandardPrint(PrintingTemplates + ((ReportSummaryInfo)ALReports[0]).FileName, ds, printer, papersource);
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show("Der opstod fejl i søgningen efter rapporter i folderen '" + PrintingTemplates + "'.");
                }
            }
            catch (Exception e)
            {
                System.Windows.Forms.MessageBox.Show("Der findes ingen rapporter i folderen '" + PrintingTemplates + "'. " + e.Message);
            }
        }



		/// <summary>
		/// Loads the template into the shared report, binds the DataSet, then prints to PrinterName
		/// on the tray whose name equals PaperSource. An empty printer name, an empty paper source
		/// or no matching tray each open the preview instead. Printer or tray lookup failures are
		/// only logged; load or binding failures are logged and shown to the user.
		/// </summary>
		private void StandardPrint(string ReportName, DataSet ds,string PrinterName, string PaperSource)
		{
			try
			{
				// OpenReportByTempCopy has the engine open a temporary copy of the template file.
				cReport.Load(ReportName,OpenReportMethod.OpenReportByTempCopy);
				cReport.SetDataSource(ds);

				// här ska vi printa detta till den valda printern
				if (!(PrinterName == "") ) 
				{
					try
					{
						if(PaperSource != "")
						{
							// A fresh PrinterSettings given PrinterName lists that printer's trays
							// for matching by name.
							PrinterSettings settings = new PrinterSettings();

							settings.PrinterName = PrinterName;
							bool ok = false;
							foreach (System.Drawing.Printing.PaperSource pss in settings.PaperSources)
							{
								// Matching is an exact, case-sensitive string comparison, and the
								// loop does not stop at a match, so the report prints once for
								// every tray with that name.
								if (pss.SourceName.ToString() == PaperSource)
								{
									cReport.PrintOptions.PrinterName = PrinterName;
									cReport.PrintOptions.CustomPaperSource = pss;
									// One copy, collated, page range 1 to 999999.
									cReport.PrintToPrinter(1, true, 1, 999999);
									ok=true;
								}
							}
							// No tray matched the configured name, so the user gets the preview
							// rather than nothing.
							if(!ok)
								this.previewPrint();
							
						}
						else
						{
							this.previewPrint();
						}
					}
					catch(Exception ex)
					{
						// Only logged: the user sees no message when the printer or tray lookup
						// throws.
						log.Warn("Den valgte printer er ikke tilgængelig. "+ex.Message);
					}
				}
				else 
				{
					this.previewPrint();

				}
			}
			catch (Exception e) 
			{
				log.Error("Printing failed: "+e.Message);
				System.Windows.Forms.MessageBox.Show("Udskriften fejlede: "+e.ToString());
			}
		}


		/// <summary>
		/// Shows the shared report in a PrinterSelector viewer and wires its PDF picture box to
		/// saveAsPDF. ShowDialog blocks until the viewer closes.
		/// </summary>
		private void previewPrint()
		{
			PrireRel.CybeTor.Util.Printing.PrinterSelector pSel = new PrireRel.CybeTor.Util.Printing.PrinterSelector();
			pSel.crystalReportViewerMain.ReportSource=this.cReport;

            //Due to failure to print from the print preview, we hardcode that the user can save the report to pdf. 
		    pSel.pictureBoxSaveAsPDF.Click+=new EventHandler(pictureBoxSaveAsPDF_Click);
			pSel.ShowDialog();
		}

		private void pictureBoxSaveAsPDF_Click(object sender, EventArgs e)
		{
			this.saveAsPDF();
		}

		/// <summary>
		/// Exports the shared report to the chosen file as PDF, offering the report's Name as the
		/// default file name.
		/// </summary>
		private void saveAsPDF()
		{
			SaveFileDialog sfd = new SaveFileDialog();

			sfd.Filter = "pdf file (*.pdf)|.pdf";
			sfd.FilterIndex = 0;
			sfd.RestoreDirectory = true;
			
			sfd.FileName = this.cReport.Name;

			if (sfd.ShowDialog() == DialogResult.OK)
			{
				try
				{
                    var exportOpt = new ExportOptions();
                    DiskFileDestinationOptions diskOpts = new CrystalDecisions.Shared.DiskFileDestinationOptions();                    

                    diskOpts.DiskFileName = sfd.FileName;

                    // exportOpt now refers to the report's own ExportOptions, so the settings
                    // below are made on the options that Export reads.
                    exportOpt = this.cReport.ExportOptions;
                    exportOpt.ExportFormatType = ExportFormatType.PortableDocFormat;
                    exportOpt.ExportDestinationType = ExportDestinationType.DiskFile;
                    exportOpt.DestinationOptions = diskOpts;
                    diskOpts.DiskFileName = sfd.FileName;

                    this.cReport.Export();
                }
				catch
				{
					// Any export failure ends in this message, with nothing logged.
					System.Windows.Forms.MessageBox.Show("Rapporten blev ikke gemt.");
				}
			}
		}
		private static void PrintButton_Click(object sender, System.EventArgs e)
		{
			System.Windows.Forms.MessageBox.Show("Print");
		}

		/// <summary>
		/// Parses a name into the Crystal PaperSource enum. An unknown name shows a message and
		/// returns 7. The parse is case-sensitive, and a numeric string such as "3" parses to that
		/// number.
		/// </summary>
		private static int GetPaperSourceId(string SourceName)
		{
			int paperSourceID = 7;

			try
			{
				paperSourceID = (int)Enum.Parse(typeof(CrystalDecisions.Shared.PaperSource),SourceName);
				return paperSourceID;

			}
			catch
			{
				System.Windows.Forms.MessageBox.Show("Den valgte papirkilde ("+SourceName+") er ikke tilgængelig!");
			}
			return paperSourceID;
		}


		/// <summary>
		/// Summary fields read from one template plus its bare file name, kept in ALReports in the
		/// same order as the combo items.
		/// </summary>
		struct ReportSummaryInfo
		{
			public string Author;
			public string Keywords;
			public string Comments;
			public string Title;
			public string Subject;
			public string FileName;

			public ReportSummaryInfo(String Author, String Keywords, String Comments, String Title, String Subject,String FileName)
			{
				this.Author = Author;
				this.Keywords = Keywords;
				this.Comments = Comments;
				this.Title = Title;
				this.Subject = Subject;
				this.FileName = FileName;
			}
		}
		
		/// <summary>
		/// Cleared and refilled by every GetReports call; entry i belongs to combo item i of the
		/// selector filled in that call.
		/// </summary>
		internal System.Collections.ArrayList ALReports;		//Collection of ReportSummaryInfo-objects


		/// <summary>
		/// True only when the whole string is one or more digits; an empty string gives false, and
		/// a null subject makes Regex.IsMatch throw.
		/// </summary>
		private static bool IsNumeric(string subject)
		{
			string pattern = @"^\d+$";
			
			return Regex.IsMatch(subject,pattern);
		}


		

		/// <summary>
		/// Lists every file in filepath, whatever its extension, by loading each into the shared
		/// report. The combo shows the report title, or the file name when the title is null or
		/// empty. An exception on any file stops the loop and shows its message, keeping the
		/// entries added so far. Only ALReports is cleared here, not the combo, so each call
		/// expects a fresh selector.
		/// </summary>
		private void GetReports(PrireRel.Controls.ComboBox CB, String filepath)
		{
			ALReports.Clear();

			try
			{
				DirectoryInfo dirInfo = new DirectoryInfo(filepath);
				foreach(FileInfo fi in dirInfo.GetFiles())
				{
					ArrayList newRow = new ArrayList();
					// First rip some info of the report
					cReport.Load(filepath+fi.Name,OpenReportMethod.OpenReportByTempCopy);
					// filepath must end in a separator, because the load above joins it directly
					// with the file name, e.g. "Reports\Journal\" plus "a.rpt".
					if ((cReport.SummaryInfo.ReportTitle == null) || (cReport.SummaryInfo.ReportTitle == "")) 
					{
						CB.Items.Add(fi.Name);			
					}
					else 
					{
						CB.Items.Add(cReport.SummaryInfo.ReportTitle);
					}
				
					ReportSummaryInfo app = new ReportSummaryInfo(cReport.SummaryInfo.ReportAuthor,cReport.SummaryInfo.KeywordsInReport,
						cReport.SummaryInfo.ReportComments,cReport.SummaryInfo.ReportTitle,
						cReport.SummaryInfo.ReportSubject,fi.Name);
					ALReports.Add(app);
				}
			}
			catch(Exception e)
			{
				MessageBox.Show(e.Message);
			}
		}

		#region This is for debuging purposes only

		/// <summary>
		/// Logs every table, row and column value at debug level.
		/// </summary>
		private static void PrintRows(DataSet myDataSet)
		{
			foreach(DataTable t in myDataSet.Tables) 
			{
				log.Debug("*********************************"); 
				log.Debug("Table name: " + t.TableName); 
				log.Debug("*********************************"); 

				foreach (DataRow row in t.Rows) 
				{
					log.Debug("---------------------------------"); 

					foreach (DataColumn column in t.Columns) 
					{
						log.Debug(column.ColumnName + ": " + row[column.ColumnName]); 
					}
				}
			}
		}


		/// <summary>
		/// Saves the DataSet XML as CybeTor_Print.xml in the current working directory. Failures
		/// are only logged.
		/// </summary>
		private static void CreateXML(DataSet myDataSet)
		{
			try
			{
				XmlDocument doc = new XmlDocument();
				doc.LoadXml(myDataSet.GetXml());
				doc.Save("CybeTor_Print.xml");
			}
			catch( Exception e)
			{
				log.Error("Creating XML document failed: "+e.Message);
			}
		}

		#endregion This is for debuging purposes only


		#region TMCrystalReportsPrinter Sub-routine

		/// <summary>
		/// Copies the selected template's summary into the dialog's read-only boxes. The sender
		/// must be a ReportSelector filled by the latest GetReports, since SelectedIndex indexes
		/// ALReports directly; an index of -1 would throw.
		/// </summary>
		private void rs_IndexChanged(Object sender, EventArgs e)
		{
			ReportSelector rs = (ReportSelector)sender;

			ReportSummaryInfo currRow = (ReportSummaryInfo)this.ALReports[rs.comboBoxReports.SelectedIndex];
			rs.textBoxAuthor.Text = currRow.Author;	
			rs.textBoxKeywords.Text = currRow.Keywords;
			rs.richTextBoxComments.Text = currRow.Comments;
			rs.textBoxSubject.Text = currRow.Subject;
		}
		#endregion	TMCrystalReportsPrinter Sub-routine


		#region Printing the journal

		/// <summary>
		/// Prints the patient's journal once per department journal: first the default journal,
		/// then the ortho journal, then other TMTJOUR diagnoses. Every pass reuses one filter whose
		/// DeptJournal is swapped, regenerates the DataSet and runs template selection again, so
		/// the user may be asked to choose once per pass.
		/// </summary>
		internal void PrintJournal(PrireRel.Interfaces.IPatient myPatient, bool FDImode, bool preview)
		{
			// Check if there is a patient
			if ( myPatient == null) return;

			log.Debug("Printing patient journal: "+myPatient.PersonFirstName + " " + myPatient.PersonLastName);

			

			// Get DiagnoseList for continuation
			List<DiagnoseItem> alreadyAddedDeptJournals = new List<DiagnoseItem>();

			ContinuationBusinessManager BMContinuation = BusinessManagers.continuationBusinessManager(myPatient);

			ArrayList deptJournals = new ArrayList();
			foreach (DiagnoseItem dItem in BMContinuation.Diagnoses)
			{
				// Only diagnoses whose SKS code starts with TMTJOUR count as department journals.
				if (dItem.SKSCode.StartsWith("TMTJOUR"))
				{
					deptJournals.Add(dItem);
				}
			}

			// Get SKS codes for the default journal and the special journal

			Keyword dynamicSKSCode = DataManagerFactory.KeywordDataManager.GetKeyword("DynamicJournalSKSKode");

			JournalItemFilterAND filterItems = new JournalItemFilterAND();
			FilterJournalItemsByDeptJournal journalFilter = new FilterJournalItemsByDeptJournal((DiagnoseItem)null);
			// The first entry recorded is the filter's null starting journal, not the default
			// journal.
			alreadyAddedDeptJournals.Add(journalFilter.DeptJournal);


			// SelectJournal maps the code stored under DefaultJournal in the DynamicJournalSKSKode
			// keyword to a journal in this continuation.
			journalFilter.DeptJournal = JournalHelper.SelectJournal(dynamicSKSCode.GetItemValue("DefaultJournal"),BMContinuation);
			// Added once; later passes only reassign DeptJournal on this same filter object rather
			// than adding new filters.
			filterItems.Add(journalFilter);

			DataSet ds = JournalDataSetGenerator.CreateAndPopulateDataSet(myPatient,FDImode,filterItems);

			selectReportAndPrint(ds,"Journal",config.PrinterName,config.PrinterPaperSource,preview);

			// The second pass swaps in the ortho journal and records it.
			journalFilter.DeptJournal = JournalHelper.SelectJournal(dynamicSKSCode.GetItemValue("OrtoJournal"),BMContinuation);
			alreadyAddedDeptJournals.Add(journalFilter.DeptJournal);
			
			ds = JournalDataSetGenerator.CreateAndPopulateDataSet(myPatient,FDImode,filterItems);

			selectReportAndPrint(ds,"Journal",config.PrinterName,config.PrinterPaperSource,preview);

			foreach (DiagnoseItem dItem in deptJournals)
			{
				// The third pass covers department journals whose code matches neither the default
				// nor the ortho code, printing and recording each.
				if (dItem.SKSCode != dynamicSKSCode.GetItemValue("DefaultJournal") && dItem.SKSCode != dynamicSKSCode.GetItemValue("OrtoJournal"))
				{
					journalFilter.DeptJournal = dItem;
					alreadyAddedDeptJournals.Add(journalFilter.DeptJournal);
					ds = JournalDataSetGenerator.CreateAndPopulateDataSet(myPatient,FDImode,filterItems);
					selectReportAndPrint(ds,"Journal",config.PrinterName,config.PrinterPaperSource,preview);
				}
			}


			foreach (DiagnoseItem dItem in deptJournals)
			{
				// The final pass prints any department journal not yet recorded; Contains compares
				// with DiagnoseItem's Equals.
				if (!alreadyAddedDeptJournals.Contains(dItem))
				{
					journalFilter.DeptJournal = dItem;
					alreadyAddedDeptJournals.Add(dItem);
					ds = JournalDataSetGenerator.CreateAndPopulateDataSet(myPatient,FDImode,filterItems);
					selectReportAndPrint(ds,"Journal",config.PrinterName,config.PrinterPaperSource,preview);
				}
			}

		}

		#endregion
	}
}
