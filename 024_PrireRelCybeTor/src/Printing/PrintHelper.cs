/*
 * Builds a printable HTML journal for a patient and hands invoice printing to a report printer.
 * The public PrintJournal shows a JournalPrintForm, and on OK the private overload appends one
 * HTML section per ticked checkbox into a single StringBuilder. The sections are an
 * XSLT-transformed datacard, filtered journal tables, a status-change table and schema screens.
 * Schema screens are launched through the UIP linker, sent to the back, rendered to HTML and
 * closed, either by walking their WinForms controls grouped into rows or by loading their browser
 * content into a WebBrowser document. Every section ends with a pageBreak div, and the finished
 * string goes to PrintTools.PrintJournal with a patient header and a user footer.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Xml;

using static PrireRel.Configuration.Statics;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.NemSMS.BM;
using PrireRel.CybeTor.DynamicSchema.UI.Print;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Clinic.DL;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Invoice.DL;
using PrireRel.Data.Filters;
using ClinicObject = PrireRel.CybeTor.Clinic.DL.ClinicObject;

namespace PrireRel.CybeTor.Printing
{
    /// <summary>
    /// Declares no fields, so each print call builds its data afresh; every helper here is static
    /// except the PrintSchema instance method.
    /// </summary>
    public class PrintHelper
    {
        /// <summary>
        /// Method for printing Bikura, Trekummunering or Transportrefundering.
        /// </summary>
        /// <param name="InvoiceObj">The InvoiceObject it has to work on.</param>
        /// <param name="WithoutGrant">Should the print incldue a none refundable grant?</param>
        public static void PrintPRIDANIAInvoice(InvoiceObject InvoiceObj, double[] valArr, bool WithoutGrant)
        {
            // A null invoice returns at once without creating a printer; valArr and WithoutGrant
            // are passed through unchanged.
            if (InvoiceObj == null) return;
            // A new printer instance is created on each call.
            TMCrystalReportsPrinter printer = new TMCrystalReportsPrinter();
            printer.PrintPRIDANIAInvoice(InvoiceObj, valArr, WithoutGrant);
        }

        /// <summary>
        /// Prints a journal of generel, orto or by type.
        /// </summary>
        /// <param name="myPatient">The patient to print a journal for.</param>
        /// <param name="datacardXml">A, maybe, XmlDocument containing the patients generic datacard. (NOT the contact specific!) </param>
        /// <param name="uipToPrint">A Uip that contains a SchemaManagerUIP to print directly.</param>
        public static void PrintJournal(IPatient myPatient, XmlDocument datacardXml = null, string functionid = null, IUIProcess uipToPrint = null)
        {
            // The function id, which may be null, is passed to the form as given by the caller.
            JournalPrintForm printForm = new JournalPrintForm(functionid);

            // With no datacard, the datacard option is struck through and disabled so the user
            // cannot change it; the private overload reads datacardXml.InnerXml only when this box
            // is checked.
            if (datacardXml.IsNullOrEmpty())
            {
                printForm.datacardCheckbox.Font = new Font(printForm.datacardCheckbox.Font, FontStyle.Strikeout);
                printForm.datacardCheckbox.Enabled = false;
            }

            // Nothing is printed unless the dialog closes with OK.
            if (printForm.ShowDialog() == DialogResult.OK)
            {
                // The form itself is handed on because every later section reads its checkbox,
                // radio button and date-picker state.
                PrintJournal(myPatient, printForm, datacardXml, uipToPrint);
            }
        }

        /// <summary>
        /// Sections are appended in a fixed order, whatever order the boxes were ticked in:
        /// datacard, general journal, orto journal, status changes, then the scor, health, trauma,
        /// ortovisitation, orto, poche and growth schemas.
        /// </summary>
        private static void PrintJournal(IPatient myPatient, JournalPrintForm printForm, XmlDocument datacardXml, IUIProcess uipToPrint)
        {
            // A null patient ends the call here, after the dialog has already been shown, so
            // nothing is printed.
            if (myPatient == null) return;
            // Stays empty when the patient has no clinic id or the clinic is not found, so the
            // header then ends with an empty Kommune value.
            string clinicName = "";

            if (myPatient.ClinicId != null)
            {
                // The id is looked up as a string and the result cast to ClinicObject; the header
                // shows that clinic's CountyName.
                ClinicObject clinic = (ClinicObject)DataManagerFactory.ClinicDataManager.GetObjectByID(myPatient.ClinicId.ToString());
                if (clinic != null)
                {
                    clinicName = clinic.CountyName;
                }
            }

            // Header text passed to PrintTools.PrintJournal, holding the patient's full name, CPR
            // and the clinic's county name.
            string myString = "Patient: " + myPatient.PersonFullName + " - CPR: " + myPatient.PersonCpr + " | Kommune: " + clinicName;
            string footer = "Bruger: " + PrireRel.Framework.Statics.CurrentUser.Name;

            StringBuilder stDataForPrint = new StringBuilder();

            // cbm supplies the diagnoses used to pick department journals, the TMTAR04 rows of the
            // status-change table and the DZ009A diagnosis that drives the health schema.
            ContinuationBusinessManager cbm = BusinessManagers.continuationBusinessManager(myPatient);

            // Its item values DefaultJournal and OrtoJournal hold the SKS codes that select
            // diagnoses for the general and the orto journal sections.
            Keyword defaultJournalSKS = DataManagerFactory.KeywordDataManager.GetKeyword("DynamicJournalSKSKode");

            // This AND filter is shared by both journal sections: it keeps its TMTAR04 exclusion
            // throughout, and each section adds its own OR filter for the duration of its query.
            IJournalItemFilter factory = new JournalItemFilterAND();
            factory.Add(new Journal.BM.Filters.JournalKlassFilters.KlassFilterNOT("TMTAR04"));

            if (printForm.datacardCheckbox.Checked)
            {
                // The stylesheet is read from the configuration folder under a fixed file name.
                var path = Path.Combine(TMCGeneralConfig.ConfigFolder, "PatientDataRecord.xslt");
                stDataForPrint.Append("<h3 class='journalTitle'>Stamkort</h3><br>");
                // Only the datacard's inner XML is transformed, and the resulting HTML is inlined
                // under its own heading, followed by a page break.
                stDataForPrint.Append(PrintTools.TransformXmlToHtml(datacardXml.InnerXml, path));
                stDataForPrint.Append("<div class='pageBreak'></div>");
            }

            if (printForm.generalJournalCheckbox.Checked)
            {
                // Collects one department-journal filter for each diagnosis whose SKS code equals
                // the configured DefaultJournal value.
                IJournalItemFilter tmpFactory = new JournalItemFilterOR();
                factory.Add(tmpFactory);
                foreach (DiagnoseItem v in cbm.Diagnoses)
                    if (v.SKSCode.Equals(defaultJournalSKS.GetItemValue("DefaultJournal"))) tmpFactory.Add(new FilterJournalItemsByDeptJournal(v));

                // The combined filter (not TMTAR04, AND any of the matching department journals)
                // decides which journal items go into the data set.
                var ds = JournalDataSetGenerator.CreateAndPopulateDataSet
                (
                    myPatient,
                    false,
                    factory
                );

                stDataForPrint.Append(GenerateJournalHtml(ds, "Generel", printForm));

                // Removing the OR filter restores the shared AND filter to its single exclusion
                // before the orto section adds its own, so the two sections never filter on each
                // other's journals.
                factory.Remove(tmpFactory);
            }

            if (printForm.ortoJournalCheckbox.Checked)
            {
                // Same pattern as the general section, with diagnoses matched against the
                // OrtoJournal value instead.
                IJournalItemFilter tmpFactory = new JournalItemFilterOR();
                factory.Add(tmpFactory);
                foreach (DiagnoseItem v in cbm.Diagnoses)
                    if (v.SKSCode.Equals(defaultJournalSKS.GetItemValue("OrtoJournal"))) tmpFactory.Add(new FilterJournalItemsByDeptJournal(v));

                var ds = JournalDataSetGenerator.CreateAndPopulateDataSet
                (
                    myPatient,
                    false,
                    factory
                );

                stDataForPrint.Append(GenerateJournalHtml(ds, "Orto", printForm));

                factory.Remove(tmpFactory);
            }

            if (printForm.statusChangeCheckbox.Checked)
            {
                // The status-change table uses cbm's diagnoses directly rather than the journal
                // data set.
                stDataForPrint.Append(GenerateStatusChangeHtml(cbm, printForm));
            }

            // The PrintUIP is set up for the patient only to find the newest schemas; it is closed
            // straight away, while its toShow and _matchingInterventions collections are still
            // read in the loops below.
            var uip = new PrintUIP();
            uip.SetupInfo(myPatient);

            // Each pair's Key is a schema code such as TMTDE, and its Value indexes both toShow
            // and _matchingInterventions.
            var Schemas = uip.GetNewestSchemas();
            uip.Close();

            // Each block below filters Schemas by one key, so a patient with several schemas under
            // that key gets one printed section per schema, and none when there are none.
            if (printForm.scorCheckbox.Checked)
                foreach (var v in Schemas.Where(x => x.Key == "TMTDE"))
                {
                    FunctionArguments args = new FunctionArguments();
                    // The schema definition is found by the SKS code of the result item to show,
                    // taking the first entry of the data list.
                    var schemaDefinitionObject = (SchemaDefinitionObject)DataManagerFactory.SchemaDefinitionDataManager.GetDataList(
                            new SingleFieldFilter("sKSKode", uip.toShow[v.Value].SKSCode)).First;
                    args["interventionItem"] = uip._matchingInterventions[v.Value];
                    args["resultItem"] = uip.toShow[v.Value];
                    args["schemaDefinitionObject"] = schemaDefinitionObject;
                    args["patientObject"] = myPatient;
                    // No tab control name is given, so all top-level controls of the M4009 window
                    // are rendered in one pass.
                    HandleSchemaUIP("M4009", args, stDataForPrint);
                }
            if (printForm.helbredsCheckbox.Checked)
                if (cbm.Diagnoses.Cast<DiagnoseItem>().Any(item => item.SKSCode == "DZ009A"))
                {
                    var diag = cbm.Diagnoses.Cast<DiagnoseItem>().First(item => item.SKSCode == "DZ009A");
                    FunctionArguments args = new FunctionArguments();
                    var schemaDefinitionObject = (SchemaDefinitionObject)DataManagerFactory.SchemaDefinitionDataManager.GetDataList(
                            new SingleFieldFilter("sKSKode", diag.SKSCode)).First;
                    args["schemaDefinitionObject"] = schemaDefinitionObject;
                    args["patientObject"] = myPatient;
                    // Launched directly instead of through HandleSchemaUIP because this schema's
                    // content is read from its browser, not from WinForms controls.
                    var e = new LaunchFunctionEventAgrs(
                        "M7640B",
                        args
                    );

                    // The launched UIP is fetched by its id and its window is sent to the back
                    // while its content is read.
                    var id = PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(e);
                    var sUip = PrireRel.CybeTor.Framework.Statics.UIPLinker.getUIP(id);
                    sUip.WrapperWindow.SendToBack();
                    // The browser content is loaded into a WebBrowser document so its elements can
                    // be queried; only the inner HTML of the first form element is printed.
                    var html = GetHtmlDocument(((IWebSchemaContextUIP)sUip).ReturnBrowserContent());
                    var htmCollection = html.GetElementsByTagName("form");
                    stDataForPrint.Append("<h3 class='journalTitle'>Helbredsskema</h3><br>");
                    stDataForPrint.Append(htmCollection[0].InnerHtml);
                    stDataForPrint.Append("<div class='pageBreak'></div>");
                    // The UIP is closed only after its HTML has been copied into the builder.
                    sUip.Close();
                }
            if (printForm.traumaCheckbox.Checked)
                foreach (var v in Schemas.Where(x => x.Key == "TMTDIA"))
                {
                    FunctionArguments args = new FunctionArguments();
                    var schemaDefinitionObject = (SchemaDefinitionObject)DataManagerFactory.SchemaDefinitionDataManager.GetDataList(
                            new SingleFieldFilter("sKSKode", uip.toShow[v.Value].SKSCode)).First;
                    args["interventionItem"] = uip._matchingInterventions[v.Value];
                    args["resultItem"] = uip.toShow[v.Value];
                    args["schemaDefinitionObject"] = schemaDefinitionObject;
                    args["patientObject"] = myPatient;
                    // Trauma schemas are rendered tab by tab from the control named
                    // TabControlTrauma.
                    HandleSchemaUIP("M4011", args, stDataForPrint, "TabControlTrauma");
                }
            if (printForm.ortovisitationsCheckbox.Checked)
                foreach (var v in Schemas.Where(x => x.Key == "TMTDF"))
                {
                    FunctionArguments args = new FunctionArguments();
                    var schemaDefinitionObject = (SchemaDefinitionObject)DataManagerFactory.SchemaDefinitionDataManager.GetDataList(
                            new SingleFieldFilter("sKSKode", uip.toShow[v.Value].SKSCode)).First;
                    args["interventionItem"] = uip._matchingInterventions[v.Value];
                    args["resultItem"] = uip.toShow[v.Value];
                    args["schemaDefinitionObject"] = schemaDefinitionObject;
                    args["patientObject"] = myPatient;
                    // When the caller passed an open M10310 UIP, that instance is rendered and
                    // closed instead of launching a new one.
                    if (uipToPrint != null && uipToPrint.FunctionID == "M10310")
                    {
                        HandleSchemaUIP(uipToPrint, stDataForPrint, "TabControl1");
                    }
                    else
                    {
                        HandleSchemaUIP("M10310", args, stDataForPrint, "TabControl1");
                    }
                }
            if (printForm.ortoCheckbox.Checked)
                foreach (var v in Schemas.Where(x => x.Key == "TMTDC"))
                {
                    FunctionArguments args = new FunctionArguments();
                    var schemaDefinitionObject = (SchemaDefinitionObject)DataManagerFactory.SchemaDefinitionDataManager.GetDataList(
                            new SingleFieldFilter("sKSKode", uip.toShow[v.Value].SKSCode)).First;
                    args["interventionItem"] = uip._matchingInterventions[v.Value];
                    args["resultItem"] = uip.toShow[v.Value];
                    args["schemaDefinitionObject"] = schemaDefinitionObject;
                    args["patientObject"] = myPatient;
                    // Orto schemas are launched as M10320 and rendered tab by tab from
                    // TabControl1.
                    HandleSchemaUIP("M10320", args, stDataForPrint, "TabControl1");
                }
            if (printForm.pocheCheckbox.Checked)
                foreach (var v in Schemas.Where(x => x.Key == "TMTDM"))
                {
                    FunctionArguments args = new FunctionArguments();
                    var schemaDefinitionObject = (SchemaDefinitionObject)DataManagerFactory.SchemaDefinitionDataManager.GetDataList(
                        new SingleFieldFilter("sKSKode", uip.toShow[v.Value].SKSCode)).First;
                    args["interventionItem"] = uip._matchingInterventions[v.Value];
                    args["resultItem"] = uip.toShow[v.Value];
                    args["schemaDefinitionObject"] = schemaDefinitionObject;
                    args["patientObject"] = myPatient;
                    var e = new LaunchFunctionEventAgrs(
                        "M7660",
                        args
                    );

                    // Same browser-based reading as the health schema, launched as M7660 for each
                    // TMTDM schema.
                    var id = PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(e);
                    var sUip = PrireRel.CybeTor.Framework.Statics.UIPLinker.getUIP(id);
                    sUip.WrapperWindow.SendToBack();
                    var html = GetHtmlDocument(((IWebSchemaContextUIP)sUip).ReturnBrowserContent());
                    // Unlike the health schema, the inner HTML of the first div element is taken,
                    // not of the first form.
                    var htmCollection = html.GetElementsByTagName("div");
                    stDataForPrint.Append("<h3 class='journalTitle'>Pocheskema</h3><br>");
                    stDataForPrint.Append(htmCollection[0].InnerHtml);
                    stDataForPrint.Append("<div class='pageBreak'></div>");
                    sUip.Close();
                }
            if (printForm.hojdeVaekstCheckbox.Checked)
                foreach (var v in Schemas.Where(x => x.Key == "TMTDJ"))
                {
                    FunctionArguments args = new FunctionArguments();
                    // Only the intervention item and the patient are passed to M4016; no schema
                    // definition or result item is looked up.
                    args["interventionItem"] = uip._matchingInterventions[v.Value];
                    args["patientObject"] = myPatient;
                    HandleSchemaUIP("M4016", args, stDataForPrint);
                }
            // Appended once, after every section, whichever boxes were ticked.
            stDataForPrint.Append("</td></tr></tbody>");

            // The orientation comes from the radio button and is passed straight to the printer.
            bool horizontalPrint = printForm.horizontalPrintRadioButton.Checked;

            // Sends the assembled HTML, the stylesheet file named in the framework statics, the
            // header, the footer and the orientation to PrintTools.PrintJournal.
            PrintTools.PrintJournal(stDataForPrint.ToString(), PrireRel.CybeTor.Framework.Statics.StyleSheetFileName, myString, footer, horizontalPrint);
        }

        /// <summary>
        /// Renders an already open UIP, using its own wrapper window as the form whose controls are
        /// read.
        /// </summary>
        private static void HandleSchemaUIP(IUIProcess baseUip, StringBuilder journalHtml, string tabControlName = null)
        {
            HandleSchemaUIP(baseUip.WrapperWindow, baseUip, journalHtml, tabControlName);
        }

        /// <summary>
        /// Launches a schema function by id with the given arguments, sends its window to the back
        /// and renders it; the Form overload then closes the launched UIP.
        /// </summary>
        private static void HandleSchemaUIP(string functionid, FunctionArguments args, StringBuilder journalHtml, string tabControlName = null)
        {
            var e = new LaunchFunctionEventAgrs(
                functionid,
                args
            );

            var id = PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(e);
            var sUip = PrireRel.CybeTor.Framework.Statics.UIPLinker.getUIP(id);
            sUip.WrapperWindow.SendToBack();
            HandleSchemaUIP(sUip.WrapperWindow, sUip, journalHtml, tabControlName);
        }

        /// <summary>
        /// Writes the UIP's function name as a heading, then the window's controls as HTML, then a
        /// page break, and finally closes the UIP. Without a tab control name the top-level
        /// controls are rendered once; with one, the named TabControl is found and each of its tabs
        /// is selected in turn before the top-level controls are rendered again.
        /// </summary>
        private static void HandleSchemaUIP(Form f, IUIProcess baseUip, StringBuilder journalHtml, string tabControlName = null)
        {
            journalHtml.Append("<h3 class='journalTitle'>" + baseUip.FunctionName + "</h3><br>");
            if (string.IsNullOrWhiteSpace(tabControlName))
            {

                // Only the form's direct child controls are copied; GenerateSchemaHtml sorts this
                // copy, so the form's own Controls collection keeps its order.
                ArrayList AL = new ArrayList(f.Controls);
                journalHtml.Append(GenerateSchemaHtml(AL));
            }
            else
            {
                // Find with true searches nested containers too, and the first control with that
                // name is taken.
                TabControl TC = f.Controls.Find(tabControlName, true).FirstOrDefault() as TabControl;

                foreach (TabPage t in TC.TabPages)
                {
                    // Each tab is selected before rendering, so every page is shown in turn; the
                    // list passed on is again the form's top-level controls.
                    TC.SelectedTab = t;
                    ArrayList AL = new ArrayList(f.Controls);
                    journalHtml.Append(GenerateSchemaHtml(AL));
                }

            }
            journalHtml.Append("<div class='pageBreak'></div>");
            // Closing here also covers UIPs launched by the string overload, so callers must not
            // use the UIP afterwards.
            baseUip.Close();
        }

        /// <summary>
        /// The HTML is set as DocumentText, then the document is reopened with OpenNew(true),
        /// written again and refreshed, and the browser's Document is returned for element queries
        /// such as GetElementsByTagName.
        /// </summary>
        private static HtmlDocument GetHtmlDocument(string html)
        {
            var browser = new WebBrowser
            {
                ScriptErrorsSuppressed = true,
                DocumentText = html
            };
            browser.Document.OpenNew(true);
            browser.Document.Write(html);
            browser.Refresh();
            return browser.Document;
        }

        /// <summary>
        /// Generates a journal as an HTML string from a journalItemDataset. 
        /// </summary>
        /// <param name="ds">The data set of journal entries to generate the document from.</param>
        /// <param name="journalTitle">The title of the journal to generate.</param>
        /// <param name="printForm">The JournalPrintForm to take input values from.</param>
        /// <returns>A journal as an HTML string</returns>

        private static string GenerateJournalHtml(DataSet ds, string journalTitle, JournalPrintForm printForm)
        {
            // ds must be a JournalDataSet; any other DataSet type makes this cast throw
            // InvalidCastException.
            JournalDataSet jDataSet = (JournalDataSet)ds;
            StringBuilder value = new StringBuilder();

            /* Create delimiters, for eventnote status, based on the printform input */
            bool sortWithDate = printForm.sortWithDateRadioButton.Checked;
            // Projects each journal entry to its diagnosis, intervention and material ids; the
            // query is lazy and is used only in the by-diagnosis branch, to link interventions to
            // the diagnosis they were recorded under.
            var delimiter = from entries in jDataSet.JournalEntries.AsEnumerable()
                          select new
                          {
                              diagnoseId = entries.Field<string>("DiagnoseId"),
                              interventionId = entries.Field<string>("InterventionId"),
                              materialslist = entries.Field<string>("MaterialId")
                          };

            // The title is the given journal name followed by the word journal, e.g. "Generel
            // journal".
            value.Append("<h3 class='journalTitle'>" + journalTitle + " journal</h3><br>");
            // The third header column follows the sort mode: by date, Behandling gets no class; by
            // diagnosis, it gets the intervention class and a dash prefix, matching the indented
            // intervention rows.
            value.Append(@"<table class='journalTable'>
                          <tr align='left'>
                            <th class='journalDateColumn'>Dato</th>
                            <th class='smallColumn'>Sted</th>
                            <th>Diagnose<br><span " + (sortWithDate ? ">" : "class='intervention'>- ") + @"Behandling</span> <span class='material'>Materialer</span></th>
                            <th>Noter</th>
                            <th class='smallColumn'>Status</th>
                            <th class='smallColumn behandlerColumn'>Behandler</th>
                          </tr>");

            // In date mode diagnoses and interventions are merged into one timeline; otherwise
            // each diagnosis is printed with its interventions beneath it.
            if (sortWithDate)
            {
                // Each diagnosis is joined to every one of its status rows, so a diagnosis with
                // three status changes yields three rows; a missing decided date becomes
                // DateTime.MinValue, and materials is an empty string so that both queries produce
                // the same anonymous type.
                var Diagnoses = from diag in jDataSet.Diagnosis.AsEnumerable()
                                join status in jDataSet.DiagnoseStatus.AsEnumerable() on diag.Field<string>("diagGepjId") equals status.Field<string>("diagnoseId")
                                select
                                  new
                                  {
                                      lokation = diag.Field<string>("diagLokation"),
                                      begreb = diag.Field<string>("diagBegreb"),
                                      date = status.Field<DateTime?>("diagnoseStatusDecidedDate") ?? DateTime.MinValue,
                                      decidedBy = status.Field<string>("diagnoseStatusDecidedBy"),
                                      status = status.Field<string>("diagnoseStatusText"),
                                      note = status.Field<string>("note"),
                                      materials = ""
                                  };

                // Intervention rows are built the same way but carry their materialList into
                // materials.
                var Interventions = from inter in jDataSet.Interventions.AsEnumerable()
                                    join status in jDataSet.InterventionStatus.AsEnumerable() on inter.Field<string>("interventGepjId") equals status.Field<string>("interventionId")
                                    select
                                      new
                                      {
                                          lokation = inter.Field<string>("interventLokation"),
                                          begreb = inter.Field<string>("interventBegreb"),
                                          date = status.Field<DateTime?>("interventionStatusDecidedDate") ?? DateTime.MinValue,
                                          decidedBy = status.Field<string>("interventionStatusDecidedBy"),
                                          status = status.Field<string>("interventionStatusText"),
                                          note = status.Field<string>("note"),
                                          materials = inter.Field<string>("materialList")
                                      };
                // Date limits apply only when the delimiter box is both checked and enabled, and
                // each picker adds its own bound only when that picker is checked.
                if (printForm.delimiterCheckbox.Checked && printForm.delimiterCheckbox.Enabled)
                {
                    if (printForm.startDelimiterDatePicker.Checked)
                    {
                        // The start bound is midnight of the picked day and the test is strictly
                        // greater, so an entry at exactly 00:00:00 that day is left out, and
                        // undated MinValue entries always fall before it.
                        DateTime startDelimiter = new DateTime(printForm.startDelimiterDatePicker.Value.Year, printForm.startDelimiterDatePicker.Value.Month, printForm.startDelimiterDatePicker.Value.Day, 0, 0, 0);

                        Diagnoses = Diagnoses.Where(diagnose => diagnose.date > startDelimiter);
                        Interventions = Interventions.Where(intervention => intervention.date > startDelimiter);
                    }
                    if (printForm.endDelimiterDatePicker.Checked)
                    {
                        // The end bound is 23:59:59 of the picked day and the test is strictly
                        // less, so entries at 23:59:59 or later that day, e.g. 23:59:59.5, are
                        // dropped, while undated MinValue entries pass.
                        DateTime endDelimiter = new DateTime(printForm.endDelimiterDatePicker.Value.Year, printForm.endDelimiterDatePicker.Value.Month, printForm.endDelimiterDatePicker.Value.Day, 23, 59, 59);
                        Diagnoses = Diagnoses.Where(diagnose => diagnose.date < endDelimiter);
                        Interventions = Interventions.Where(intervention => intervention.date < endDelimiter);
                    }
                }
                // AddRange accepts the interventions because both queries produce the same
                // anonymous type, with the same property names, types and order.
                var query = Diagnoses.ToList();
                query.AddRange(Interventions);
                // Sorting by the yyyyMMddHHmmss string orders rows to the second, and undated
                // entries sort first as 00010101000000; OrderBy is stable, so within one second
                // diagnoses stay ahead of interventions.
                var result = query.OrderBy(x => x.date.ToString("yyyyMMddHHmmss"));

                // new DateTime() equals DateTime.MinValue and serves as the "no row yet" marker.
                DateTime lastDate = new DateTime();

                foreach (var res in result)
                {
                    // A rule row separates days: it is written when the day changes, but not
                    // before the first row. Undated entries have a Date equal to the marker, so
                    // they never trigger a rule; rows on 3, 3 and 5 March give one rule, before
                    // the 5th.
                    if (!lastDate.Equals(res.date.Date))
                    {
                        if (!lastDate.Equals(new DateTime()))
                        {
                            value.Append("<tr><td class='clear' colspan='6'><hr></td></tr>");
                        }
                    }
                    lastDate = res.date.Date;
                    // The date cell is blank for undated entries and otherwise shows the short
                    // date and time of the current culture ('g'); the material span appears only
                    // when a material list is present, since null formats as empty.
                    value.AppendFormat(
                        @"<tr class='entry'>
                                    <td class='journalDateColumn'>{0}</td>
                                    <td>{1}</td>
                                    <td>{2}{3}</td>
                                    <td>{4}</td>
                                    <td>{5}</td>
                                    <td class='behandlerColumn'>{6}</td>
                                  </tr>",
                        res.date == DateTime.MinValue ? string.Empty : res.date.ToString("g"),
                        res.lokation,
                        res.begreb,
                        !res.materials.IsNullOrEmpty() ? " <span class='material'>med " + res.materials + "</span>" : null,
                        res.note,
                        res.status,
                        res.decidedBy
                        );
                }
            }
            else
            {
                // Keeps one row per diagnosis: the joined status rows are grouped by diagnosis id,
                // only the last one of each group in join order is kept, and the diagnoses are
                // then ordered by that status's date string.
                var result = from diag in jDataSet.Diagnosis.AsEnumerable()
                             join status in jDataSet.DiagnoseStatus.AsEnumerable() on diag.Field<string>("diagGepjId") equals status.Field<string>("diagnoseId")
                             select
                               new
                               {
                                   gepjId = diag.Field<string>("diagGepjId"),
                                   lokation = diag.Field<string>("diagLokation"),
                                   begreb = diag.Field<string>("diagBegreb"),
                                   date = status.Field<DateTime?>("diagnoseStatusDecidedDate") ?? DateTime.MinValue,
                                   decidedBy = status.Field<string>("diagnoseStatusDecidedBy"),
                                   status = status.Field<string>("diagnoseStatusText"),
                                   note = status.Field<string>("note"),
                               } into e
                             group e by e.gepjId into g
                             select g.Last() into g
                             orderby g.date.ToString("yyyyMMddHHmmss")
                             select g;

                // Empty until the first diagnosis is written, so the rule row goes between
                // diagnoses but not before the first one.
                string lastDiag = "";
                foreach (var diag in result)
                {
                    if (!string.IsNullOrEmpty(lastDiag))
                    {
                        value.Append("<tr><td class='clear' colspan='6'><hr></td></tr>");
                    }
                    lastDiag = diag.gepjId;
                    value.AppendFormat(
                        @"<tr class='diagnose'>
                                    <td class='journalDateColumn'>{0}</td>
                                    <td>{1}</td>
                                    <td>{2}</td>
                                    <td>{3}</td>
                                    <td>{4}</td>
                                    <td class='behandlerColumn'>{5}</td>
                                  </tr>",
                        diag.date == DateTime.MinValue ? string.Empty : diag.date.ToString("g"),
                        diag.lokation,
                        diag.begreb,
                        diag.note,
                        diag.status,
                        diag.decidedBy
                    );
                    // Finds the interventions of the current diagnosis: each intervention with its
                    // status rows is joined to the journal entries with the same intervention id,
                    // keeping only entries recorded under this diagnosis. An intervention in two
                    // such entries is listed once per entry, and every one of its status rows is
                    // printed.
                    var result_Interventions = from inter in jDataSet.Interventions.AsEnumerable()
                                               join status in jDataSet.InterventionStatus.AsEnumerable() on inter.Field<string>("interventGepjId") equals status.Field<string>("interventionId")
                                               select new { inter, status }

                                                  into pair
                                               join entry in delimiter on pair.inter.Field<string>("interventGepjId") equals entry.interventionId
                                               where diag.gepjId == entry.diagnoseId
                                               select
                                               new
                                               {
                                                   lokation = pair.inter.Field<string>("interventLokation"),
                                                   begreb = pair.inter.Field<string>("interventBegreb"),
                                                   date = pair.status.Field<DateTime?>("interventionStatusDecidedDate") ?? DateTime.MinValue,
                                                   decidedBy = pair.status.Field<string>("interventionStatusDecidedBy"),
                                                   status = pair.status.Field<string>("interventionStatusText"),
                                                   note = pair.status.Field<string>("note"),
                                                   materials = pair.inter.Field<string>("materialList")
                                               };

                    // Intervention rows keep join order and are not sorted by date; the dash in
                    // the third cell indents them under their diagnosis.
                    foreach (var inter in result_Interventions)
                    {
                        value.AppendFormat(
                            @"<tr class='intervention'>
                                    <td class='journalDateColumn'>{0}</td>
                                    <td>{1}</td>
                                    <td>- {2}{3}</td>
                                    <td>{4}</td>
                                    <td>{5}</td>
                                    <td class='behandlerColumn'>{6}</td>
                                  </tr>",
                            inter.date == DateTime.MinValue ? string.Empty : inter.date.ToString("g"),
                            inter.lokation,
                            inter.begreb,
                            !inter.materials.IsNullOrEmpty() ? " <span class='material'>med " + inter.materials + "</span>" : null,
                            inter.note,
                            inter.status,
                            inter.decidedBy
                        );
                    }
                }
            }

            // Each journal table is closed and followed by a page break, so the next section
            // starts on a new page.
            value.Append("</table><div class='pageBreak'></div>");
            return value.ToString();
        }

        /// <summary>
        /// Generates a StatusChange journal as an HTML string from a journalItemDataset. 
        /// </summary>
        /// <param name="cbm">The business manager holding the diagnoses to generate the document from.</param>
        /// <param name="printForm">The JournalPrintForm to take input values from.</param>
        /// <returns>A StatusChange journal as an HTML string</returns>
        private static string GenerateStatusChangeHtml(ContinuationBusinessManager cbm, JournalPrintForm printForm)
        {
            // Lists TMTAR04 diagnoses from cbm, grouped per diagnosis and separated by rule rows,
            // in a four-column table.
            StringBuilder value = new StringBuilder();
            /* Create delimiters, for eventnote status, based on the printform input */
            bool sortWithDate = printForm.sortWithDateRadioButton.Checked;

            value.Append("<h3 class='journalTitle'>Aftalestatusskift</h3><br>");
            value.Append(@"<table class='journalTable'>
                          <tr align='left'>
                            <th class='journalDateColumn'>Dato</th>
                            <th style='width: 150px'>Diagnose</th>
                            <th style='width: 100%'>Noter</th>
                            <th class='smallColumn behandlerColumn'>Behandler</th>
                          </tr>");
            // Only diagnoses with SKS code TMTAR04 are listed here, the same code the journal
            // sections exclude with their shared filter.
            var query = cbm.Diagnoses.Cast<DiagnoseItem>().Where(item => item.SKSCode.Equals("TMTAR04"));
            // Unlike the journal tables, date limits apply here only in date-sort mode, and they
            // are tested against the current status's decided date.
            if (printForm.delimiterCheckbox.Checked && printForm.delimiterCheckbox.Enabled && sortWithDate)
            {
                if (printForm.startDelimiterDatePicker.Checked)
                {
                    // Same bounds as the journal tables: strictly after midnight of the start day
                    // and strictly before 23:59:59 of the end day.
                    DateTime startDelimiter = new DateTime(printForm.startDelimiterDatePicker.Value.Year, printForm.startDelimiterDatePicker.Value.Month, printForm.startDelimiterDatePicker.Value.Day, 0, 0, 0);
                    query = query.Where(diagnose => diagnose.Status.Decided.Date > startDelimiter);
                }
                if (printForm.endDelimiterDatePicker.Checked)
                {
                    DateTime endDelimiter = new DateTime(printForm.endDelimiterDatePicker.Value.Year, printForm.endDelimiterDatePicker.Value.Month, printForm.endDelimiterDatePicker.Value.Day, 23, 59, 59);
                    query = query.Where(diagnose => diagnose.Status.Decided.Date < endDelimiter);
                }
            }
            // Rows are sorted by decided date to the second and then grouped by GepjId. GroupBy
            // keeps groups in order of first appearance and elements in their sorted order, so
            // each diagnosis's rows come together, starting with the diagnosis that has the
            // earliest row.
            var sortedQuery = query.ToList().OrderBy(x => x.Status.Decided.Date.ToString("yyyyMMddHHmmss")).GroupBy(x => x.GepjId).SelectMany(x => x);
            // 0 marks "no row yet", so a rule is drawn only when GepjId changes after a previous
            // row; a diagnosis whose GepjId is 0 never gets a rule before it.
            var lastGepj = 0;
            foreach (var diagnose in sortedQuery)
            {
                if (lastGepj != diagnose.GepjId && lastGepj != 0)
                {
                    value.Append("<tr><td class='clear' colspan='4'><hr></td></tr>");
                }
                lastGepj = diagnose.GepjId;
                // Prefers the first status in the history with SKS code TMTABA01 and falls back to
                // the current status. Date and note come from the chosen status, but the initials
                // always come from the current status.
                var selectedStatus = diagnose.statusHistory.Cast<BaseStatusItem>().FirstOrDefault(item => item.SKScode.Equals("TMTABA01")) ?? diagnose.Status;
                // {0:g} renders the decided date as the short date and time of the current
                // culture.
                value.AppendFormat(
                    @"<tr class='entry'>
                                    <td class='journalDateColumn'>{0:g}</td>
                                    <td>{1}</td>
                                    <td>{2}</td>
                                    <td class='behandlerColumn'>{3}</td>
                                  </tr>",
                    selectedStatus.Decided.Date,
                    diagnose.Term,
                    selectedStatus.Note,
                    diagnose.Status.Decided.Initials
                    );
            }

            value.Append("</table><div class='pageBreak'></div>");
            return value.ToString();
        }

        /// <summary>
        /// Turns a list of controls into HTML. Controls are sorted with EYCC and grouped into rows
        /// of consecutive controls that EYCC ranks equal. A single-control row is rendered
        /// directly; a longer row is sorted with ControlXPositonComparer and each of its non-empty
        /// controls is wrapped in a sameline div inside a controlcollection div.
        /// </summary>
        private static string GenerateSchemaHtml(ArrayList AL)
        {
            StringBuilder sb = new StringBuilder();
            IComparer EYCC = new PrintTools.PrintDynamicSchema.EnhancedYPositonComparer();
            // AL is sorted in place, which is why the callers pass a copy of the form's controls.
            AL.Sort(EYCC);
            Control bc = null;
            ArrayList total = new ArrayList();
            ArrayList innerAL = null;
            foreach (Control C in AL)
            {
                if (bc == null)
                {
                    innerAL = new ArrayList();
                    innerAL.Add(C);
                    total.Add(innerAL);
                    bc = C;
                }
                else
                {
                    // Each control is compared with the row's first control bc, not with the
                    // previous one, so every member of a row compares equal to that first control.
                    if (EYCC.Compare(bc, C) == 0)
                    {
                        innerAL.Add(C);
                    }
                    else
                    {
                        innerAL = new ArrayList();
                        innerAL.Add(C);
                        total.Add(innerAL);
                        bc = C;
                    }
                }
            }


            int i = 0;
            foreach (ArrayList ial in total)
            {
                // A lone control is rendered straight into sb without any sameline or
                // controlcollection wrapper.
                if (ial.Count == 1)
                {
                    PrintTools.PrintDynamicSchema.GenerateHtml(ial[0] as Control, sb);
                }
                else
                {
                    // Each control of a multi-control row is rendered into its own builder first,
                    // so its output can be checked before wrapping.
                    ial.Sort(new PrintTools.PrintDynamicSchema.ControlXPositonComparer());
                    StringBuilder sideBySide = new StringBuilder();
                    foreach (Control c in ial)
                    {
                        StringBuilder tempSb = new StringBuilder();
                        PrintTools.PrintDynamicSchema.GenerateHtml(c, tempSb);
                        // A control whose HTML is only whitespace gets no sameline div.
                        if (!string.IsNullOrEmpty(tempSb.ToString().Trim()))  // remove empty labels
                        {
                            sideBySide.Append("<div class='sameline'>");
                            sideBySide.Append(tempSb);
                            sideBySide.Append("</div>");
                            i++;
                        }
                    }
                    if (i > 0)
                    {
                        // The empty clear:both div follows the row's sameline blocks inside the
                        // controlcollection div.
                        sb.Append("<div class='controlcollection'>");
                        sb.Append(sideBySide);
                        sb.Append("<div style='clear:both;'></div>");
                        sb.Append("</div>");
                    }
                }
            }

            return sb.ToString();
        }

        public void PrintSchema(ResultItem rItem)
        {
        }

        /// <summary>
        /// The title is joined with " - " from the given title, the patient's first and last name,
        /// the CPR in parentheses as formatted by Formatter.MassageCPRString, the logged-in user's
        /// name and the result's documented date as dd-MM-yyyy HH:mm:ss.
        /// </summary>
        public static ControlPrinter GetControlPrinterForNonDynamicSchema(string title, BaseUIP uip, ResultItem ResultI, IPatient p)
        {
            title = title + " - " + p.PersonFirstName + " " + p.PersonLastName + " (" +
                Formatter.MassageCPRString(p.PersonCpr) + ") - " + uip.LoggedUserProfile.UserName +
                " - " + ResultI.Status.Documented.Date.ToString("dd-MM-yyyy HH:mm:ss");
            ControlPrinter cPrinter = new ControlPrinter(title);
            return cPrinter;
        }

        /// <summary>
        /// Returns an auto-sized label showing the given text.
        /// </summary>
        private static PrireRel.Controls.Label GenerateSimpleLabel(string s)
        {
            return new PrireRel.Controls.Label() { AutoSize = true, Text = s };
        }
    }
}
