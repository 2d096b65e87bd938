/*
 * Runs an institution search screen with two modes. startFunction builds the control, disabled,
 * and picks Associate mode when IsCallbackRequired, otherwise Show, then starts PrepareData on a
 * separate thread to load the institution type keyword. DataReady fills the combo boxes, wires the
 * control's events and enables it. A search turns the filled-in fields into a filter list and
 * fills the result list view. The selected rows either open institution views (Show) or go back to
 * the caller (Associate), and menu items launch further functions by ID for creating, mail merge
 * and assigning a healthcare person.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.Controls;
using static PrireRel.ObdeRa.Framework.Delegates;
using Keyword = PrireRel.General.Keyword;
using InstitutionObject = PrireRel.ObdeRa.Institution.DL.InstitutionObject;

namespace PrireRel.ObdeRa.Institution.UI.SearchInstitution
{
    public class SearchInstitutionUIP : BaseUIPThreaded
    {
        private ctrlSearchInstitution ctrl;
        /// <summary>
        /// Stays at Show, the enum's first member and default value, unless startFunction switches
        /// it to Associate.
        /// </summary>
        private enumUsageMode usageMode;
        /// <summary>
        /// Set on the background thread started in startFunction.
        /// </summary>
        private Keyword institutionTypeKeyword = null;

        private enum enumUsageMode
        {
            Show,
            Associate,
        }

        public SearchInstitutionUIP()
        {
            this.FunctionID = "F15300";
            this.FunctionName = "Institutionssøgning";
        }

        protected override void PrepareData()
        {
            institutionTypeKeyword = DataManagerFactory.keywordManager.GetKeyword("institutionType");
        }

        protected override void DataReady()
        {
            // Populate dropdown with health visitors
            DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.ComboBoxSearchInstitutionHealthVisitor, "Name", "-");

            // Populate dropdown with types
            DataManagerFactory.keywordManager.Populate("institutionType", ctrl.ComboBoxSearchInstitutionType, "Alle");
            
            // Only one handler goes onto AssociateOrShow, chosen by usageMode, so the same button
            // either returns the selection to the caller or opens views.
            if (usageMode == enumUsageMode.Associate)
                ctrl.AssociateOrShow += ctrl_Associate;
            
            if (usageMode == enumUsageMode.Show)
                ctrl.AssociateOrShow += ctrl_Show;
            
            ctrl.Create += ctrl_Create;
            ctrl.Search += ctrl_Search;
            ctrl.Cancel += ctrl_Cancel;
            ctrl.MailMerge += ctrl_MailMerge;

            ctrl.contextMenu1.Popup += contextMenu1_Popup;
            ctrl.menuItemShowOrAssociate.Click += menuItemShowOrAssociate_Click;
            ctrl.menuItemAssignHealthcarePerson.Click += MenuItemAssignHealthcarePerson_Click;
            
            ctrl.cleverListViewSearchResult.SelectedIndexChanged += cleverListViewSearchResult_SelectedIndexChanged;
            ctrl.menuItemCreate.Click += menuItemCreate_Click;

            // Recalc buttons
            RecalcButtonLogic();

            // Focus control
            ctrl.textBoxSearchInstitutionCode.Focus();

            // With no caller waiting, the cancel button is hidden and the associate/open button is
            // moved so its right edge sits 10 pixels inside panel1's width.
            if (!this.IsCallbackRequired)
            {
                ctrl.buttonSearchInstitutionCancel.Visible = false;
                ctrl.ButtonSearchInstitutionAssociate.Left = (ctrl.panel1.Width - ctrl.ButtonSearchInstitutionAssociate.Width) - 10;
            }

            // startFunction disabled the control, so the user can't use it before the combos are
            // filled and the handlers are wired.
            ctrl.Enabled = true;
        }

        private void ctrl_MailMerge(object sender, EventArgs e)
        {
            // The menu item is enabled only with exactly one row selected (see RecalcButtonLogic),
            // so one institution's children are passed to F750 under "children".
            var selInst = ctrl.cleverListViewSearchResult.SelectedObjectOfType<InstitutionObject>();
            var children = Relation.DL.RelationHelper.GetChildrenFromInstitution(selInst);
            var args = new LaunchFunctionEventAgrs("F750");
            args.FuncArgs.Add("children", children);
            this.OnFunctionLaunchRequest(this, args);
        }

        void menuItemShowOrAssociate_Click(object sender, EventArgs e)
        {
            // Calls ctrl_Show whatever the usageMode is, so in Associate mode this menu item opens
            // views and does not return the selection.
            this.ctrl_Show(null, null);
        }

        void contextMenu1_Popup(object sender, EventArgs e)
        {
            RecalcButtonLogic();
        }

        void cleverListViewSearchResult_SelectedIndexChanged(object sender, EventArgs e)
        {
            RecalcButtonLogic();
        }

        void menuItemCreate_Click(object sender, EventArgs e)
        {
            this.CreateInstitution();
        }

        /// <summary>
        /// Associate needs exactly one selected row, because only one object is returned. Show
        /// accepts any non-zero count, because ShowInstitutions opens one view per row. For
        /// example, 3 selected rows enable the button in Show mode and disable it in Associate
        /// mode.
        /// </summary>
        private void RecalcButtonLogic()
        {
            if (usageMode == enumUsageMode.Associate)
            {
                if (ctrl.cleverListViewSearchResult.SelectedItems.Count != 1)
                {
                    ctrl.ButtonSearchInstitutionAssociate.Enabled = false;
                    ctrl.menuItemShowOrAssociate.Enabled = false;
                }
                else
                {
                    ctrl.ButtonSearchInstitutionAssociate.Enabled = true;
                    ctrl.menuItemShowOrAssociate.Enabled = true;
                }
            }
            else
            {
                if (ctrl.cleverListViewSearchResult.SelectedItems.Count == 0)
                {
                    ctrl.ButtonSearchInstitutionAssociate.Enabled = false;
                    ctrl.menuItemShowOrAssociate.Enabled = false;
                }
                else
                {
                    ctrl.ButtonSearchInstitutionAssociate.Enabled = true;
                    ctrl.menuItemShowOrAssociate.Enabled = true;
                }
            }

            // Create activities and assign healthcare person need at least one row, and mail merge
            // needs exactly one.
            ctrl.menuItemCreateActivities.Enabled = ctrl.cleverListViewSearchResult.SelectedItems.Count > 0;
            ctrl.menuItemAssignHealthcarePerson.Enabled = ctrl.cleverListViewSearchResult.SelectedItems.Count > 0;
            ctrl.menuItemMailMerge.Enabled = ctrl.cleverListViewSearchResult.SelectedItems.Count == 1;
        }

        private void ctrl_Associate(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Successful;
            // The caller reads the chosen institution from the "institutionObject" return value.
            args.ReturnValues["institutionObject"] = ctrl.cleverListViewSearchResult.SelectedDataObject;
            this.OnFunctionCompletion(this, args);
        }

        private void ShowInstitutions()
        {
            // Returns early with no selection, so no function launch is requested.
            if (ctrl.cleverListViewSearchResult.SelectedItems.Count == 0)
                return;
            foreach (InstitutionObject institution in ctrl.cleverListViewSearchResult.SelectedObjects)
            {
                LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F15000");
                args.FuncArgs.Add("institutionObject", institution);
                // Each institution gets its own new viewport titled with its name, so selecting
                // three rows requests three F15000 launches.
                args.ViewPort = ViewPortProvider.getNewViewPort(institution.Name, true);
                this.OnFunctionLaunchRequest(this, args);
            }
        }

        private void ctrl_Show(object sender, EventArgs e)
        {
            ShowInstitutions();
        }

        private void CreateInstitution()
        {
            // F15100 is launched with createInstitutionReturnDelegate as its callback, which
            // handles the result.
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F15100", new UIPCallBackDelegate(createInstitutionReturnDelegate));

            args.ViewPort = null;

            // The search fields prefill the new institution. Index 0 in both combos is the
            // placeholder entry ("-" or "Alle"), so only a real choice is passed on.
            args.FuncArgs.Add("code", ctrl.textBoxSearchInstitutionCode.Text);
            args.FuncArgs.Add("name", ctrl.textBoxSearchInstitutionName.Text);
            if (ctrl.ComboBoxSearchInstitutionHealthVisitor.SelectedIndex > 0)
                args.FuncArgs.Add("person", ctrl.ComboBoxSearchInstitutionHealthVisitor.SelectedItem);
            if (ctrl.ComboBoxSearchInstitutionType.SelectedIndex > 0)
                args.FuncArgs.Add("type", ctrl.ComboBoxSearchInstitutionType.SelectedValue);

            this.OnFunctionLaunchRequest(this, args);
        }

        private void ctrl_Create(object sender, EventArgs e)
        {
            this.CreateInstitution();
        }

        private void ctrl_Search(object sender, EventArgs e)
        {
            DataFilterList filters = new DataFilterList();

            // Empty fields add no filter. A value such as "Sol" adds a starts-with filter that
            // matches "Solsikken" but not "Den Sol".
            if (ctrl.textBoxSearchInstitutionCode.Text != "")
            {
                filters.Add(new SingleFieldStartsWithFilter("institutionCode", ctrl.textBoxSearchInstitutionCode.Text));
            }

            if (ctrl.textBoxSearchInstitutionName.Text != "")
            {
                filters.Add(new SingleFieldStartsWithFilter("name", ctrl.textBoxSearchInstitutionName.Text));
            }

            // The type check compares the displayed text with the "Alle" placeholder, while the
            // health visitor check below uses the index.
            if (ctrl.ComboBoxSearchInstitutionType.Text != "Alle")
            {
                filters.Add(new SingleFieldFilter("type", ctrl.ComboBoxSearchInstitutionType.SelectedValue));
            }

            if (ctrl.ComboBoxSearchInstitutionHealthVisitor.SelectedIndex > 0)
            {
                // Filters on the DentistId of the selected PersonObject.
                filters.Add(new HealthcarePersonFilter(((PersonObject)ctrl.ComboBoxSearchInstitutionHealthVisitor.SelectedItem).DentistId));
            }

            DataList dl = DataManagerFactory.institutionDataManager.GetDataList(filters);

            // The format is set again on every search, before the rows are filled in.
            ctrl.cleverListViewSearchResult.ListViewFormat = new InstitutionSearchViewFormat();
            ctrl.cleverListViewSearchResult.Populate(dl);

            if (ctrl.cleverListViewSearchResult.Items.Count > 0)
            {
                // Selecting the first row raises SelectedIndexChanged, which runs
                // RecalcButtonLogic and enables the buttons for that selection.
                ctrl.cleverListViewSearchResult.Items[0].Selected = true;
                ctrl.cleverListViewSearchResult.Focus();
            }
        }

        private void ctrl_Cancel(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            // Canceled is reported with no return values.
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            this.OnFunctionCompletion(this, args);
        }

        public override void Dispose(bool disposing)
        {
            if (disposing)
            {
                this.ctrl.cleverListViewSearchResult.SelectedIndexChanged -= cleverListViewSearchResult_SelectedIndexChanged;
            }

            base.Dispose(disposing);
        }


        public override void startFunction(FunctionArguments args)
        {
            // Every call with arguments throws, and only the parameterless overload starts the
            // search.
            throw new ArgumentException("Search institutions does not support arguments.");
        }

        public override void startFunction()
        {
            ctrl = new ctrlSearchInstitution();
            ctrl.Enabled = false;

            // Needing a callback means a caller is waiting for a result, so the screen works in
            // Associate mode.
            if (IsCallbackRequired)
            {
                this.usageMode = enumUsageMode.Associate;
            }

            if (this.usageMode == enumUsageMode.Associate)
            {
                ctrl.ButtonSearchInstitutionAssociate.Text = "&Tilknyt";
            }

            if (this.usageMode == enumUsageMode.Show)
            {
                ctrl.ButtonSearchInstitutionAssociate.Text = "&Åbn";
            }

            MainControl = ctrl;

            // PrepareData runs on a new thread, so startFunction returns while the keyword is
            // still loading.
            System.Threading.Thread prepareDataThread = new System.Threading.Thread(new System.Threading.ThreadStart(this.PrepareData));
            prepareDataThread.Start();
        }

        private void createInstitutionReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            // Only a successful creation is handled. The new institution opens in F15000, and the
            // second argument to getNewViewPort is true only when no callback is required. The
            // unchanged completion args are then passed on as this function's own completion, so
            // in Associate mode the caller receives the new institution.
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F15000");
                InstitutionObject institution = (InstitutionObject)fcea.ReturnValues["institutionObject"];
                args.FuncArgs["institutionObject"] = institution;
                args.ViewPort = ViewPortProvider.getNewViewPort(institution.Name, !this.IsCallbackRequired);

                this.OnFunctionLaunchRequest(this, args);
                this.OnFunctionCompletion(this, fcea);
            }
        }

        private void MenuItemAssignHealthcarePerson_Click(object sender, EventArgs e)
        {
            // F1510 gets no arguments. The rows used are those selected when the callback runs,
            // not when the menu item was clicked.
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F1510", new UIPCallBackDelegate(AssignHealthCarePersonReturnDelegate));
            this.OnFunctionLaunchRequest(this, args);
        }
        private void AssignHealthCarePersonReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                // Children are kept by id. ContainsKey on the relation's SlaveId skips ids already
                // stored, so a child related to several selected institutions is loaded only once.
                var children = new Dictionary<int, Child.DL.ChildObject>();
                foreach (InstitutionObject institution in ctrl.cleverListViewSearchResult.SelectedObjects)
                {
                    DataFilterList filters = new DataFilterList();
                    // Finds relations with the institution as master and a child as slave.
                    filters.Add(new SingleFieldFilter("masterId", institution.InstitutionId.ToString()));
                    filters.Add(new SingleFieldFilter("slaveType", EntityType.CHILD));
                    foreach (Relation.DL.EntityRelationObject rel in DataManagerFactory.entityRelationDataManager.GetDataList(filters))
                        if (!children.ContainsKey(rel.SlaveId))
                        {
                            var child = (Child.DL.ChildObject)DataManagerFactory.childDataManager.GetObjectByID(rel.SlaveId.ToString());
                            // Ids that return no child object are skipped.
                            if (child != null)
                                children[child.ChildId] = child;
                        }
                }
                foreach (var child in children.Values)
                {
                    // The three values are unboxed as int?, so a null return value clears the
                    // child's field rather than throwing.
                    child.localArea = (int?)fcea.ReturnValues["LocalAreaId"];
                    child.District = (int?)fcea.ReturnValues["DistrictId"];
                    child.HealthcarePerson = (int?)fcea.ReturnValues["PersonId"];
                    DataManagerFactory.childDataManager.Update(child);
                }
                // Singular message for exactly one child, plural for every other count, including
                // zero.
                if (children.Count == 1)
                {
                    TMCStatusMessageHandler.Info(children.Count + " barn opdateret", false);
                }
                else
                {
                    TMCStatusMessageHandler.Info(children.Count + " børn opdateret", false);
                }
            }
        }
    }
}
