/*
 * Shows a menu of school journal schemas for one child and hosts the chosen schema's screen in a
 * shared content panel. startFunction needs a "child" argument, builds the menu, then selects the
 * first entry. Each entry's screen is launched as a child process the first time it is chosen, and
 * its control is cached on the list item for later selections. Pushes from those child processes
 * either refresh the menu texts or are passed on to this process's own listeners.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using System.ComponentModel;
using PrireRel.ObdeRa.Child.BM.BasicSchoolDataSchema;
using PrireRel.ObdeRa.Child.BM.IntroductorySchoolingSchema;
using PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema;
using PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema;
using PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema;

namespace PrireRel.ObdeRa.Child.UI.School
{
    public class SchoolUIP : BaseUIP
    {
        #region Private and general methods

        #region members
        private SchoolControl _ctrl;
        private ChildObject _objChild;
        /// <summary>
        /// Declared with new to hide the base class logger.
        /// </summary>
        private static new ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        #endregion

        public SchoolUIP()
        {
            this.FunctionID = "F21000";
            this.FunctionName = "Shows the school schema overview control";
        }

        /// <summary>
        /// Start the process.
        /// </summary>
        /// <param name="args">FunctionArguments </param>
        public override void startFunction(FunctionArguments args)
        {
            _ctrl = new PrireRel.ObdeRa.Child.UI.School.SchoolControl();

            // The control exists before the argument check and initMenu, because initMenu binds to
            // its list box.
            this.MainControl = _ctrl;

            if (args["child"] == null)
                throw new ArgumentException("Missing argument", "Child");

            _objChild = (PrireRel.ObdeRa.Child.DL.ChildObject)args["child"];

            initMenu(_objChild);

            // The handler is attached before the index is set, so selecting entry 0 here opens the
            // first schema at once.
            _ctrl.listBoxMenu.SelectedIndexChanged += new EventHandler(listBoxMenu_SelectedIndexChanged);
            _ctrl.listBoxMenu.SelectedIndex = 0;
        }

        private void listBoxMenu_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Every item in the bound list is a JournalSchemaListItem, so this cast holds.
            JournalSchemaListItem item = (JournalSchemaListItem)((ListBox)sender).SelectedItem;

            _ctrl.groupBoxContent.Text = item.Titel;

            // Hide every hosted screen first, so only the chosen one stays visible in the panel.
            foreach (Control c in _ctrl.panelContent.Controls)
                c.Visible = false;

            // A cached control is just shown again, with no relaunch and no second ObjectPush
            // subscription.
            if (item.ctrl != null)
            {
                item.ctrl.Visible = true;
                return;
            }

            // The child and the item's own business manager go to the launched function, which
            // draws into panelContent.
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs(item.FunctionID);
            args.FuncArgs.Add("child", _objChild);
            args.FuncArgs.Add("businessManager", item.BM );

            args.ViewPort = this._ctrl.panelContent;

            base.OnFunctionLaunchRequest(this, args);

            // TaskID is read after the launch request, which returns the new process here.
            GetChildProcess(args.TaskID).ObjectPush += 
                new PrireRel.ObdeRa.Framework.Delegates.UIPObjectPushEventHandlerDelegate(SchoolSchemaOverviewUIP_ObjectPush);

            item.ctrl = GetChildProcess(args.TaskID).MainControl;
        }

        void SchoolSchemaOverviewUIP_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
        {
            // An empty push only rebinds the list, so texts built from TitelAndDocumentedDate are
            // redrawn.
            if (objects.PushedObjects.Count == 0)
            {
                ((BindingList<JournalSchemaListItem>)_ctrl.listBoxMenu.DataSource).ResetBindings();
                return;
            }

            log.DebugFormat("Push event first argument is : {0}", objects.PushedObjects.GetEnumerator().MoveNext());
            
            // Only these two markers are forwarded, with the same objects; any other non-empty
            // push is dropped.
            if (objects.PushedObjects.Contains("HealthChartDataSaved"))
            {
                OnObjectPush(this, new ObjectPushEventArgs(1, objects.PushedObjects));
            }
            else if (objects.PushedObjects.Contains("ChildDetailsDataSaved"))
            {
                OnObjectPush(this, new ObjectPushEventArgs(1, objects.PushedObjects));
            }
        }

        /// <summary>
        /// Each of the five entries gets a new business manager for this child's id, built on the
        /// shared data managers.
        /// </summary>
        private void initMenu(ChildObject child)
        {
            BindingList<JournalSchemaListItem> dSource = new BindingList<JournalSchemaListItem>();

            dSource.Add(new JournalSchemaListItem("Undersøgelse", "F11000", child.Cpr, new IntroductorySchoolingBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            dSource.Add(new JournalSchemaListItem("Basis skole data", "F11100", child.Cpr, new BasicSchoolDataBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            dSource.Add(new JournalSchemaListItem("Sundhedssamtale", "F11200", child.Cpr, new PreSchoolHealthBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            dSource.Add(new JournalSchemaListItem("Spørgeskema", "F11400", child.Cpr, new PreSchoolBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            dSource.Add(new JournalSchemaListItem("Udskoling", "M11500", child.Cpr, new LeavingSchoolSchemaBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));

            _ctrl.listBoxMenu.DisplayMember = "TitelAndDocumentedDate";
            _ctrl.listBoxMenu.DataSource = dSource;
            // Clearing the selection lets startFunction's later index assignment count as a
            // change.
            _ctrl.listBoxMenu.SelectedItems.Clear();
        }
        #endregion

        #region IUIProcess Members
        public override void startFunction()
        {
            // This process only works with arguments, so the overload without them always throws.
            throw new InvalidOperationException("Cannot call this w/o parameters");
        }
        #endregion
    }
}
