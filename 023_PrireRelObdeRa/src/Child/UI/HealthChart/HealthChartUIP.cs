/*
 * Drives the child health chart screen. It builds a HealthChartControl, loads the newest saved
 * health chart for one child through a HealthChartBusinessManager, and keeps the Save and Cancel
 * buttons in step with edits. startFunction must run first, because it creates the control and
 * stores the child that PrepareData needs. PrepareData reads off the UI thread and then hands over
 * to DataReady on the control's thread, which clears and refills the form. Cancel, Save and an
 * outside HealthChartDataSaved notice each reload by starting PrepareData on a new thread, so the
 * form is refilled from the last stored header after each of them.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using System.Threading;

namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
    public class HealthChartUIP : BaseUIPThreaded
    {
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        private HealthChartControl ctrl;
        private ChildObject child;
        /// <summary>
        /// Created once, on the first PrepareData run, and reused for every later reload; it is
        /// bound to the child id read at that time.
        /// </summary>
        private HealthChartBusinessManager bm;
        /// <summary>
        /// Course used by every read and save. It is chosen only when bm is first created, so later
        /// reloads keep the same course.
        /// </summary>
        private JournalSchemaCourseObject course;
        /// <summary>
        /// Data object behind the form. It is set from the last header in PrepareData and replaced
        /// by a fresh object in Save, and it is the object passed to IsValid when the Save button
        /// state is decided. A reload that finds no headers leaves its earlier value in place.
        /// </summary>
        private JournalSchemaHealthChartDataObject journalSchemaHealthChartDataObject;
        /// <summary>
        /// First header returned for the course; it is copied onto the data object as
        /// HeaderCreated.
        /// </summary>
        private JournalSchemaDataHeaderObject createdHeader;
        /// <summary>
        /// Last header returned, whose data object is loaded. With a single header, both header
        /// fields point to the same object.
        /// </summary>
        private JournalSchemaDataHeaderObject lastchangeHeader;
        private delegate void DataReadyFunc();
        private delegate void disableControlDelegate();

        public HealthChartUIP()
        {
            base.FunctionID = "F5100";
            base.FunctionName = "Child health chart";
        }


        /// <summary>
        /// Throws InvalidOperationException when args is null or has no Child entry. By then the
        /// control has already been built and set as MainControl.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new HealthChartControl();
            ctrl.controlHolderHospitalisation.HeaderControl = new HealthChartHospitalisationHeader();
            ctrl.textBoxVaccinationsOthersWhich.Enabled = false;

            #region As Listviews do not raise events initially, we need to enable/disable respective buttons manually on form initialization
            ctrl.listViewIllness.ListViewFormat = new HealthChartListViewFormat();
            ctrl.listViewHospitalisation.ListViewFormat = new HealthChartListViewFormat();

            ctrl.listViewHospitalisation.SelectedIndexChanged += new EventHandler(listViewHospitalisation_SelectedIndexChanged);
            listViewHospitalisation_SelectedIndexChanged(null, null);

            ctrl.listViewIllness.SelectedIndexChanged += new EventHandler(listViewIllness_SelectedIndexChanged);
            listViewIllness_SelectedIndexChanged(null, null);

            #endregion
            // Save and Cancel stay off until guiWatcher1_ContentChanged sees an edit.
            ctrl.buttonSave.Enabled = false;
            ctrl.buttonCancel.Enabled = false;

            base.MainControl = ctrl;


            #region Argument handling

            if (args != null)
            {
                if (args.Contains("Child"))
                {
                    log.Debug("ChildHealthChartUIP got a Child Object");
                    child = (ChildObject)args["Child"];
                }

                else
                    throw new InvalidOperationException("Cannot call this without a child");
            }
            else
                throw new InvalidOperationException("Cannot call this without a child");
            #endregion
            ctrl.buttonSave.Click += new EventHandler(SaveHandler);
            ctrl.buttonCancel.Click += new EventHandler(buttonCancel_Click);
            ctrl.buttonCreateIllness.Click += new EventHandler(buttonCreateIllness_Click);
            ctrl.buttonRemoveIllness.Click += new EventHandler(buttonRemoveIllness_Click);
            ctrl.buttonCreateHospitalisation.Click += new EventHandler(buttonCreateHospitalisation_Click);
            ctrl.buttonRemoveHospitalisation.Click += new EventHandler(buttonRemoveHospitalisation_Click);

            log.Debug("Health Chart Start Function -- getting all data from the server");

            // Each code label shows the Term of the symbol looked up by that key in the journal
            // entry manager's Symbols.
            ctrl.labelSKSCodeTMSADB002A.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002A"].Term;
            ctrl.labelSKSCodeTMSADB002B.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002B"].Term;
            ctrl.labelSKSCodeTMSADB002C.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002C"].Term;
            ctrl.labelSKSCodeTMSADB002D.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002D"].Term;
            ctrl.labelSKSCodeTMSADB002E.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002E"].Term;
            ctrl.labelSKSCodeTMSADB002F.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002F"].Term;
            ctrl.labelSKSCodeTMSADB002G.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002G"].Term;
            ctrl.labelSKSCodeTMSADB002H.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002H"].Term;
            ctrl.labelSKSCodeTMSADB002I.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002I"].Term;
            ctrl.labelSKSCodeTMSADB002J.Text = DataManagerFactory.journalEntryManager.Symbols["TMSADB002J"].Term;
        }

        /// <summary>
        /// The remove button is usable only while at least one row is selected.
        /// </summary>
        private void listViewIllness_SelectedIndexChanged(object sender, EventArgs e)
        {
            ctrl.buttonRemoveIllness.Enabled = ctrl.listViewIllness.SelectedItems.Count > 0;
        }

        private void listViewHospitalisation_SelectedIndexChanged(object sender, EventArgs e)
        {
            ctrl.buttonRemoveHospitalisation.Enabled = ctrl.listViewHospitalisation.SelectedItems.Count > 0;
        }

        /// <summary>
        /// Passes null, which makes the overload throw because no child is given.
        /// </summary>
        public override void startFunction()
        {
            startFunction(null);
        }


        /// <summary>
        /// Runs on a worker thread when started by Cancel, Save or NotifyEnvironmentChange, so the
        /// server reads do not block the UI thread.
        /// </summary>
        protected override void PrepareData()
        {
            log.Debug("Running PrepareData");
            ISynchronizeInvoke invoker = ctrl;

            // First run only: build the manager and pick the course. The first active course
            // returned is reused, and a new in-progress course is created when none exists.
            if (bm == null)
            {
                bm = new HealthChartBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);

                JournalSchemaCourseObject[] courses;
                courses = bm.getActiveCourses();
                if (courses.Length == 0)
                {
                    course = bm.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Helbreds skema");
                }
                else
                {
                    course = courses[0];
                }

            }
            log.Debug("getting all the headers from the bm...");
            JournalSchemaDataHeaderObject[] headers;
            headers = bm.getHeaders(course);
            // With headers [h1, h2, h3], createdHeader is h1 and lastchangeHeader is h3, and the
            // form is loaded from h3's data object.
            if (headers != null && headers.Length > 0)
            {
                log.Debug("HealthChart UIP : Calling fillGUI with the last header object");

                createdHeader = headers[0];
                lastchangeHeader = headers[headers.Length - 1];

                journalSchemaHealthChartDataObject = (JournalSchemaHealthChartDataObject)bm.getDataObject(lastchangeHeader);
                if (journalSchemaHealthChartDataObject != null)
                {
                    journalSchemaHealthChartDataObject.HeaderCreated = createdHeader;
                    journalSchemaHealthChartDataObject.HeaderLastChanged = lastchangeHeader;
                }
            }
            else
            {
                log.Debug("HealthChart UIP : Headers was null");
            }

            log.Debug("PrepareData before invoke");
            // Invoke blocks this worker until DataReady has run on the control's thread, because
            // controls may only be touched from the thread that owns them.
            if (invoker.InvokeRequired)
            {
                log.Debug("Invoking Dataready on mainthread");
                invoker.Invoke(new DataReadyFunc(this.DataReady), null);
            }
            else
            {
                log.Debug("Running DataReady directly");
                this.DataReady();
            }
        }

        /// <summary>
        /// Runs on the UI thread. Clearing first means a reload drops any unsaved edits, and with
        /// no loaded object the form is left empty.
        /// </summary>
        protected override void DataReady()
        {
            ctrl.clearGUI();

            if (journalSchemaHealthChartDataObject != null)
            {
                ctrl.fillGUI(journalSchemaHealthChartDataObject, child);
            }

            ctrl.Enabled = true;

            // A freshly filled form counts as unedited, so Save and Cancel are turned off again.
            ctrl.buttonSave.Enabled = false;
            ctrl.buttonCancel.Enabled = false;
            ctrl.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);

        }

        private void SaveHandler(object sender, System.EventArgs e)
        {
            Save();
        }

        /// <summary>
        /// Discards edits by disabling the form and reloading the stored data on a new thread;
        /// DataReady re-enables the form when the reload is done.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            log.Debug("User called 'Cancel'");
            ctrl.Enabled = false;
            log.Debug("Reload everything");
            new Thread(this.PrepareData).Start();
            ctrl.buttonSave.Enabled = false;
            ctrl.buttonCancel.Enabled = false;
        }

        /// <summary>
        /// Adds a row dated from the picker, then clears the text. Passing this as sender skips the
        /// two text-box branches of guiWatcher1_ContentChanged, so the full check runs, Cancel is
        /// enabled and Save is re-evaluated.
        /// </summary>
        private void buttonCreateIllness_Click(object sender, EventArgs e)
        {
            ctrl.listViewIllness.Add(new HealthChartListViewItemWrapper(child, ctrl.dateTimePickerIllnessDate.Value, ctrl.textBoxIllnessDescription.Text));
            ctrl.textBoxIllnessDescription.Text = "";
            this.guiWatcher1_ContentChanged(this, null);            
        }

        private void buttonRemoveIllness_Click(object sender, EventArgs e)
        {
            // Guard for a remove with nothing selected; the selection handler normally keeps the
            // button disabled in that case.
            if (ctrl.listViewIllness.SelectedItems.Count == 0)
            {
                MessageBox.Show(this.MainControl, "Der er ingen sygdomme at slette.", "Sletning af sygdomme", MessageBoxButtons.OK);
                return;
            }

            if (MessageBox.Show(this.MainControl, "Vil du slette de(n) markerede sygdom(me)?", "Bekræft sygdoms sletning", MessageBoxButtons.YesNo) == DialogResult.Yes)
            {
                foreach (ListViewItem item in ctrl.listViewIllness.SelectedItems) item.Remove();
                // A null sender also falls through to the full check, which enables Cancel and
                // re-evaluates Save.
                this.guiWatcher1_ContentChanged(null, null);
            }
        }

        private void buttonCreateHospitalisation_Click(object sender, EventArgs e)
        {
            // Same flow as buttonCreateIllness_Click, applied to the hospitalisation list.
            ctrl.listViewHospitalisation.Add(new HealthChartListViewItemWrapper(child, ctrl.dateTimePickerHospitalisationDate.Value, ctrl.textBoxHospitalisationDescription.Text));
            ctrl.textBoxHospitalisationDescription.Text = "";
            this.guiWatcher1_ContentChanged(this, null);
        }

        private void buttonRemoveHospitalisation_Click(object sender, EventArgs e)
        {
            if (ctrl.listViewHospitalisation.SelectedItems.Count == 0)
            {
                MessageBox.Show(this.MainControl, "Der er ingen indlæggelser at slette.", "Sletning af indlæggelser", MessageBoxButtons.OK);
                return;
            }

            if (MessageBox.Show(this.MainControl, "Vil du slette de(n) markerede indlæggelse(r)??", "Bekræft indlæggelses sletning", MessageBoxButtons.YesNo) == DialogResult.Yes)
            {
                foreach (ListViewItem item in ctrl.listViewHospitalisation.SelectedItems) item.Remove();
                this.guiWatcher1_ContentChanged(null, null);

            }
        }

        /// <summary>
        /// Every save builds a new data object from the form instead of altering the loaded one,
        /// ties it to the current course and stores it through bm, after base.Save has run. The
        /// form is then reloaded on a new thread, so the newly stored header becomes
        /// lastchangeHeader. Every path shown returns true.
        /// </summary>
        public override bool Save()
        {
            log.Debug("Validating healthchart begin");
            log.Debug("Validating healthchart finished - OK");
            base.Save();

            log.Debug("save helthchart begin");
            journalSchemaHealthChartDataObject = (JournalSchemaHealthChartDataObject)bm.newDataObject();
            journalSchemaHealthChartDataObject.Course = course;
            journalSchemaHealthChartDataObject = ctrl.fillDataObj(journalSchemaHealthChartDataObject);
            bm.save(journalSchemaHealthChartDataObject);
            TMCStatusMessageHandler.Info("Helbredsskemaet blev gemt", true);
            log.Debug("save helthchart end");
            new Thread(this.PrepareData).Start();
            ctrl.buttonSave.Enabled = false;
            ctrl.buttonCancel.Enabled = false;

            return true;
        }

        /// <summary>
        /// Central change handler. Edits to the two description boxes only switch their matching
        /// create button, on when the text is non-empty, and then return, so typing a description
        /// does not enable Save or Cancel. Any other change syncs the dependent controls, enables
        /// Cancel, and enables Save only when IsValid accepts the current data object.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            if (sender == ctrl.textBoxIllnessDescription)
            {
                ctrl.buttonCreateIllness.Enabled = ctrl.textBoxIllnessDescription.TextLength > 0;
                return;
            }

            if (sender == ctrl.textBoxHospitalisationDescription)
            {
                ctrl.buttonCreateHospitalisation.Enabled = ctrl.textBoxHospitalisationDescription.TextLength > 0;
                return;
            }

            // The four reaction date pickers follow the reactions check box.
            if (ctrl.checkBoxVaccinationReactions.Checked)
            {
                ctrl.simpleDateTimePickerVaccinationReactionsDate1.Enabled = ctrl.simpleDateTimePickerVaccinationReactionsDate2.Enabled = ctrl.simpleDateTimePickerVaccinationReactionsDate3.Enabled = ctrl.simpleDateTimePickerVaccinationReactionsDate4.Enabled = true;
            }
            else
            {
                ctrl.simpleDateTimePickerVaccinationReactionsDate1.Enabled = ctrl.simpleDateTimePickerVaccinationReactionsDate2.Enabled = ctrl.simpleDateTimePickerVaccinationReactionsDate3.Enabled = ctrl.simpleDateTimePickerVaccinationReactionsDate4.Enabled = false;
            }

            if (ctrl.checkBoxVaccinationsOthers.Checked)
            {
                ctrl.textBoxVaccinationsOthersWhich.Enabled = true;
            }
            else
            {
                ctrl.textBoxVaccinationsOthersWhich.Text = "";
                ctrl.textBoxVaccinationsOthersWhich.Enabled = false;
            }

            ctrl.buttonCancel.Enabled = true;
            if (ctrl.IsValid(journalSchemaHealthChartDataObject))
            {
                ctrl.buttonSave.Enabled = true;
            }
            else
            {
                ctrl.buttonSave.Enabled = false;
            }
        }

        /// <summary>
        /// Calls itself again through Invoke when running on a worker thread, so the Enabled change
        /// always happens on the control's own thread.
        /// </summary>
        private void disableControl()
        {
            if (ctrl.InvokeRequired)
            {
                ctrl.Invoke(new disableControlDelegate(this.disableControl));
            }
            else
            {
                ctrl.Enabled = false;
            }
        }

        public override void Dispose()
        {
            base.Dispose();
        }

        /// <summary>
        /// Reacts only to a HealthChartDataSaved argument. The form is disabled at once, then
        /// PrepareData reloads on a new thread and DataReady re-enables the form.
        /// </summary>
        public override void NotifyEnvironmentChange(FunctionArguments args)
        {
            base.NotifyEnvironmentChange(args);
            if (args.Contains("HealthChartDataSaved"))
            {
                log.Debug("Got message from outside telling us that HealthChart data has been saved. Now calling PrepareData function to do the refresh.");
                this.disableControl();

                Thread PrepareDataThread = new Thread(this.PrepareData);
                PrepareDataThread.Start();
            }
        }


    }
}
