using System;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Reflection;
using System.Collections.Generic;
using System.Windows.Forms;

using log4net;

using PrireRel.Interfaces;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Framework.ContextWrappers.BlankContext;
using PrireRel.CybeTor.Printing;

namespace PrireRel.CybeTor.Framework.ContextWrappers.PatientJournalContext
{
    /// <summary>
    /// Summary description for PatientJournalContextWrapper.
    /// </summary>
    public class PatientJournalContextWrapper : PrireRel.CybeTor.Framework.ContextWrappers.PatientContext.PatientContextWrapper
    {
        private const string CONST_INFO_DATE_FORMAT_STRING = "dd-MM-yy";

        private MainMenu mainMenuDefaultPrint;
        private MenuItem menuItemFile;
        private MenuItem menuItemPrint;

        private IPatientJournalContextUIP _iPJCnt;

        private PrireRel.CybeTor.Journal.BM.Model.ResultItem resultItem;

        private bool boolSuspendVersionChangedEvent;

        public PatientJournalContextWrapper()
            : base()
        {
            _enmMyContext = enumUIPContext.PatientJournal;
        }

        public override void WrapUIP(IUIProcess uip)
        {
            log.Debug("Wrapping uip [" + uip.TaskID.ToString() + "] inside PatientJournalContextWrapper..");

            base.WrapUIP(uip);

            _iPJCnt = uip as IPatientJournalContextUIP;

            if (_iPJCnt == null)
            {
                log.Fatal("Client UIP does not implement the interface expected by the wrapper.");
                log.Fatal("PatientJournalContextWrapper expects client UIPs to implement: IPatientJournalContextUIP");
                log.Fatal("But client UIP " + uip.GetType().ToString() + " did not implement it.");

                throw new ExpectedWrapperInterfaceNotImplementedException(
                    "Interface expected was not implemented by the client UIP [" +
                    uip.FunctionID + ":" + uip.FunctionName + "].");
            }

            // Setting CurrentResultItem clears the journal part of the form and refills the
            // version list and footer, so the client UIP must already expose SchemaContainer and
            // SchemaSKSCode here.
            CurrentResultItem = _iPJCnt.CurrentResultItem;

            form.tsMenuItemSave.CommandItem = _iPJCnt.MenuItemSave;
            form.tsmibGodkend.CommandItem = _iPJCnt.MenuItemApprove;
            form.tsmibLuk.CommandItem = _iPJCnt.MenuItemClose;

            form.ShowJournalVersionInfo = !_iPJCnt.HideJournalVersionInfo;
            form.ShowApprovedInfoFooter = !_iPJCnt.HideApprovedInfoFooter;


            // Subscribe to JournalViewDateChanged events, for informing clientUIP

            ((MainFrame)WrapperWindow).JournalViewDateChanged += new PrireRel.CybeTor.Framework.ContextWrappers.BlankContext.MainFrame.JournalViewDateChangedDelegate(PatientJournalContextWrapper_JournalViewDateChanged);


            // Subscribe to ApproveSatusChanged events for keeping display of footer info updated..
            _iPJCnt.ApproveSatusChanged += new EventHandler(PJCnt_ApproveSatusChanged);
            // Keeps the wrapper in step when the client UIP swaps result item; the handler refills
            // the version list and footer through CurrentResultItem.
            _iPJCnt.CurrentResultItemChanged += new EventHandler(_iPJCnt_CurrentResultItemChanged);

            // Show the standard print menu, if no other menu has been defined by client UIP
            if (form.Menu == null)
            {
                // Fallback menu with a single Fil > Print entry, built only when the client UIP
                // set no menu of its own.
                mainMenuDefaultPrint = new MainMenu();
                menuItemFile = new MenuItem();
                menuItemPrint = new MenuItem();

                form.Menu = mainMenuDefaultPrint;

                // menuItemFile
                menuItemFile.Index = 0;
                menuItemFile.Text = "Fil";

                form.Menu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { menuItemFile });

                // menuItemPrint
                menuItemFile.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] { menuItemPrint });
                menuItemPrint.Index = 0;
                menuItemPrint.Text = "&Print";

                // Subscribe to print event..
                menuItemPrint.Click += new EventHandler(menuItemPrint_Click);
            }

            log.Debug("Wrapping uip [" + uip.TaskID.ToString() + "] completed.");
        }

        /// <summary>
        /// Handles what to do when another item in journal viewDate dropdown has been selected.
        /// notify client UIP about the change in comboxselection so client UIP can display and hide fields as needed.
        /// </summary>
        /// <param name="resultItem">The currently selected ResultItem in the ComboBox</param>
        private void PatientJournalContextWrapper_JournalViewDateChanged(PrireRel.CybeTor.Journal.BM.Model.ResultItem resultItem)
        {
            // Set while this wrapper changes the combo selection itself, so that change is not
            // sent back to the client UIP as a user choice.
            if (!boolSuspendVersionChangedEvent)
            {

                // Reads the selection from the frame rather than the event argument, and does
                // nothing while nothing is selected.
                PrireRel.CybeTor.Journal.BM.Model.ResultItem ri = ((PrireRel.CybeTor.Framework.ContextWrappers.BlankContext.MainFrame)WrapperWindow).ComboBoxJournalViewDateSelectedResultItem;
                if (ri != null)
                {
                    FunctionArguments fargs = new FunctionArguments();
                    fargs.Add("newResultItem", ri);
                    WrappedUIP.NotifyEnvironmentChange(fargs);
                    // Writing the selection back raises JournalViewDateChanged again; the flag
                    // stops that from notifying the client UIP a second time.
                    boolSuspendVersionChangedEvent = true;
                    ((PrireRel.CybeTor.Framework.ContextWrappers.BlankContext.MainFrame)WrapperWindow).ComboBoxJournalViewDateSelectedResultItem = ri;
                    boolSuspendVersionChangedEvent = false;


                }
            }
        }

        protected virtual void menuItemPrint_Click(object sender, EventArgs e)
        {
            PrintHelper.PrintJournal(_iPJCnt.PatientObject, null, WrappedUIP.FunctionID, WrappedUIP);
        }

        /// <summary>
        /// Fills the JournalViewDatesListBox in the UI form. Called at inital execution 
        /// of the UIP and when changed form approved to unapproved.
        /// </summary>
        /// <param name="container">Schema container cointaining the journal schemas</param>
        /// <param name="SKSCode">The SKS code of the currently processed question</param>
        private void FillSchemaVersionsListBox(InterventionItem container, string SKSCode)
        {
            if (container != null)
            {
                // The returned date is not used here.
                getLatestApprovedDate(container);

                // Newest first: a fixed-width timestamp text with GepjId appended, so entries
                // sharing a documented date still sort in a stable order.
                var orderedquery = from result in container.Results.Cast<ResultItem>()
                                   where ((result.SKSCode == SKSCode))
                                   orderby result.Status.Documented.Date.ToString("yyyyMMddHHmmssfff") + result.GepjId descending
                                   select result;

                foreach (ResultItem ri in orderedquery)
                {
                    ((MainFrame)WrapperWindow).AddResultToJournalListBox(ri);

                    // Selects the entry matching the current item, with events suspended so
                    // filling the list does not notify the client UIP.
                    if (ri.GepjId == CurrentResultItem.GepjId)
                    {
                        boolSuspendVersionChangedEvent = true;
                        form.ComboBoxJournalViewDateSelectedResultItem = ri;
                        boolSuspendVersionChangedEvent = false;
                    }
                }

                // An empty query leaves the version list disabled; Any() runs the query a second
                // time.
                form.IsJournalVersionListBoxEnabled = orderedquery.Any();
            }
        }

        /// <summary>
        /// Find the time stamp of the latest approved version of the journal schema.
        /// </summary>
        /// <param name="container">The schema container containg the journal schemas</param>
        /// <returns>The documented date of the latest approved version</returns>
        private DateTime getLatestApprovedDate(InterventionItem container)
        {
            // Starts at DateTime.MinValue, which is returned when no result is approved.
            DateTime approvedDate = new DateTime();

            foreach (PrireRel.CybeTor.Journal.BM.Model.ResultItem result in container.Results)
            {
                if (result.Status.isApproved)
                {
                    if (approvedDate < result.Status.Documented.Date)
                        approvedDate = result.Status.Documented.Date;
                }
            }

            return approvedDate;
        }

        /// <summary>
        /// Event raised from client UIP, notifying that the approve state have changed.
        /// </summary>
        /// <param name="sender">Who is raising the event</param>
        /// <param name="e">EventArgs</param>
        private void PJCnt_ApproveSatusChanged(object sender, EventArgs e)
        {
            FillFooterInformation();
        }

        /// <summary>
        /// Result item currently displayed.
        /// </summary>
        public PrireRel.CybeTor.Journal.BM.Model.ResultItem CurrentResultItem
        {
            get
            {
                return resultItem;
            }
            set
            {
                resultItem = value;
                // Clearing always happens, so assigning null leaves the journal list and footer
                // empty.
                ClearPJContextWrapper();

                if (resultItem != null)
                {
                    //this to update the listbox of dates with information
                    FillSchemaVersionsListBox(_iPJCnt.SchemaContainer, _iPJCnt.SchemaSKSCode);

                    FillFooterInformation();
                }
            }
        }

        /// <summary>
        /// Fills in the footer information on the form.
        /// </summary>
        private void FillFooterInformation()
        {
            form.UIPTitle = _iPJCnt.PageTitle;
            form.IsApproved = _iPJCnt.IsApproved;

            // Cleared before refilling so no field from the previous item stays visible.
            form.ClearInfo();

            // fill in the info.
            form.InfoBehandler = _iPJCnt.InfoBehandler;
            // Format dd-MM-yy, e.g. 5 March 2024 shows as 05-03-24.
            form.InfoCorrectedDate = _iPJCnt.InfoCorrectedDate.ToString(CONST_INFO_DATE_FORMAT_STRING);

            if (_iPJCnt.IsApproved)
            {
                form.InfoApprovedBy = _iPJCnt.InfoApprovedBy;
                form.InfoApprovedDate = _iPJCnt.InfoApprovedDate.ToString(CONST_INFO_DATE_FORMAT_STRING);
                form.InfoComments = _iPJCnt.InfoComments;
            }
            else
            {
                // Approval fields are blanked for unapproved items so an earlier approval is not
                // shown.
                form.InfoApprovedBy = "";
                form.InfoApprovedDate = "";
                form.InfoComments = "";
            }
        }

        /// <summary>
        /// Clears the PatientJournalContextWrapper form and disables buttons etc that 
        /// are specific for the PatientJournal form. 
        /// This method is called at least when showing a none journal form.
        /// </summary>
        private void ClearPJContextWrapper()
        {
            form.ClearJournalListBox();

            form.IsJournalVersionListBoxEnabled = false;

            form.ClearInfo();
            form.IsApproved = false;
        }

        /// <summary>
        /// Event raised from client UIP, notifying that the current result item has changed.
        /// </summary>
        /// <param name="sender">Who is raising the event</param>
        /// <param name="e">EventArgs</param>
        private void _iPJCnt_CurrentResultItemChanged(object sender, EventArgs e)
        {
            CurrentResultItem = _iPJCnt.CurrentResultItem;
        }

        // Log4net
        private static readonly ILog log = LogManager.GetLogger(
            MethodBase.GetCurrentMethod().DeclaringType);
    }
}
