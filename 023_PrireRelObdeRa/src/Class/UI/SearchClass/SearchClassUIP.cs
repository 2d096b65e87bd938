/*
 * Runs the class search screen. startFunction builds the control and picks a usage mode, then
 * starts a thread on PrepareData, which does nothing here. DataReady fills the health visitor
 * list, wires every control event and enables the control. After that, searches fill the result
 * list, and the selection drives which buttons and menu items are enabled. Actions on the selected
 * classes either launch other functions by id, or end this function with a return value when a
 * caller waits for one (Associate mode). Handlers on the shared entity relation data manager are
 * attached in DataReady and detached in Dispose.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Export;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using PrireRel.ObdeRa.Data;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.Interfaces;

namespace PrireRel.ObdeRa.Class.UI.SearchClass
{
	public class SearchClassUIP : BaseUIPThreaded
	{
        /// <summary>
        /// Show opens the chosen classes. Associate hands one chosen class back to the calling
        /// function.
        /// </summary>
        private enum enumUsageMode { Show, Associate }
		/// <summary>
		/// Created in startFunction and null before it, so no handler may run before that call.
		/// </summary>
		private ctrlSearchClass ctrl;
        /// <summary>
        /// Stays Show unless startFunction switches it to Associate. DataReady, RecalcButtonLogic,
        /// contextMenu1_Popup and menuItemOpen_Click all branch on it.
        /// </summary>
        private enumUsageMode usageMode = enumUsageMode.Show;

		public SearchClassUIP()
		{
			FunctionID   = "F14300";
			FunctionName = "Klassesøgning";
		}

		//
		// Thread start. Prepare background data
		//
		// Pre: PrecareData.ThreadStart has been passet in as argument to a new Thread. - this.func()"" has been called.
		// Post: Background data is loaded.
		
		protected override void PrepareData ()
		{ 	
			// No data to prepare	
		} 

		//
		// Thread call-back method, signalling that data has been loaded.
		//
		// Pre: DataReady.ThreadCallback has been passed in as arument to a methodInvoker, which i prensent.
		// Post: UI is populated with background data and can be shown.
		//

		protected override void DataReady()
		{ 
			// Populate
			DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.ComboBoxSearchClassHealthVisitor, "Name", "-");

            // Only one of the two handlers is attached, so the shared AssociateOrShow event either
            // opens classes or returns one, matching the mode fixed in startFunction.
            if (usageMode == enumUsageMode.Associate)
                ctrl.AssociateOrShow += ctrl_Associate;
            if (usageMode == enumUsageMode.Show)
                ctrl.AssociateOrShow += ctrl_Show;

			ctrl.Create += ctrl_Create;
			ctrl.Search += ctrl_Search;
			ctrl.Cancel += ctrl_Cancel;
            ctrl.MailMerge += ctrl_MailMerge;
            ctrl.contextMenu1.Popup += contextMenu1_Popup;
            ctrl.menuItemShowOrAssociate.Click += menuItemOpen_Click;
            ctrl.cleverListViewSearchClassResult.SelectedIndexChanged += cleverListViewSearchClassResult_SelectedIndexChanged;
            ctrl.menuItemCreate.Click += menuItemCreate_Click;
            RecalcButtonLogic();
            ctrl.textBoxSearchSchoolCode.Focus();

            ctrl.menuItemCreateMultiActivities.Click += menuItemCreateActivities_Click;
            ctrl.menuItemAssignHealthcarePerson.Click += MenuItemAssignHealthcarePerson_Click;
            ctrl.menuItemCreateStatistics.Click += menuItemExportStatistics_Click;

            // With no caller waiting for a result there is nothing to cancel. The cancel button is
            // hidden, and the associate/open button moves to the right edge of the button panel
            // with a 10 pixel margin.
            if (!IsCallbackRequired)
            {
                ctrl.buttonSearchClassCancel.Visible = false;
                ctrl.ButtonSearchClassAssociate.Left = ctrl.panelButtons.Width - ctrl.ButtonSearchClassAssociate.Width - 10;
            }

            // These subscriptions are on the shared data manager and outlive this screen's
            // control, which is why Dispose removes them.
            DataManagerFactory.entityRelationDataManager.DataObjectCreated += entityRelationDataManager_DataObjectCreated;
            DataManagerFactory.entityRelationDataManager.DataObjectRemoved += entityRelationDataManager_DataObjectRemoved;

			
			// Ends the disabled state set in startFunction, once all handlers are attached.
			ctrl.Enabled = true;
        } // DataReady

        /// <summary>
        /// Runs on every entity relation creation or removal. It clears the class data manager's
        /// cache so class data, including the NumberOfChildren values summed in contextMenu1_Popup,
        /// is not served from a cache filled before the change.
        /// </summary>
        private void EnsureFreshChildCount()
        {
            DataManagerFactory.classDataManager.ClearCache();
        }

        private void entityRelationDataManager_DataObjectRemoved(object sender, DataObjectRemovedEventArgs args)
        {
            EnsureFreshChildCount();
        }

        private void entityRelationDataManager_DataObjectCreated(object sender, DataObjectCreatedEventArgs args)
        {
            EnsureFreshChildCount();
        }

        private void ctrl_MailMerge(object sender, EventArgs e)
        {
            // The sender is expected to be the class itself. Any other sender makes the as-cast
            // yield null, and nothing is launched.
            var classObject = sender as ClassObject;

            if (!(classObject is null))
            {
                var children = Relation.DL.RelationHelper.GetChildrenFromClass(classObject);
                
                var evargs = new LaunchFunctionEventAgrs("F750");
                evargs.FuncArgs.Add("children", children);
                OnFunctionLaunchRequest(this, evargs);
            }

        }

        private void menuItemCreateActivities_Click(object sender, EventArgs e)
        {
            // With nothing selected, no function is launched. Otherwise every selected ClassObject
            // goes along under "classObjects".
            if (ctrl.cleverListViewSearchClassResult.SelectedItems.Count == 0)
            {
                return;
            }

            var evargs = new LaunchFunctionEventAgrs("F9110");
            evargs.FuncArgs.Add("classObjects", ctrl.cleverListViewSearchClassResult.SelectedObjectsOfType<ClassObject>());
            OnFunctionLaunchRequest(this, evargs);
        }

        private void menuItemExportStatistics_Click(object sender, EventArgs e)
        {
            if (ctrl.cleverListViewSearchClassResult.SelectedItems.Count == 0)
                return;

            var exporthelper = new StatisticsExportHelper();
            var childrenDictionary = new Dictionary<int, ChildObject>();
            // Collects the children of every selected class through entity relations whose master
            // is the class and whose slave type is Child.
            foreach (ClassObject classObject in ctrl.cleverListViewSearchClassResult.SelectedObjectsOfType<ClassObject>())
            {
                var filterList = new DataFilterList();
                filterList.Add(new SingleFieldFilter("masterId", classObject.ClassId.ToString()));
                filterList.Add(new SingleFieldFilter("slaveType", EntityType.Child));
                DataList childRelations = DataManagerFactory.entityRelationDataManager.GetDataList(filterList);
                foreach (EntityRelationObject childRelation in childRelations)
                {
                    var child = (ChildObject) DataManagerFactory.childDataManager.GetObjectByID(childRelation.SlaveId.ToString());
                    if (child != null)
                        childrenDictionary[child.ChildId] = child;
                }
            }

            if (childrenDictionary.Count > 0)
            {
                // Ask which type of export to create
                var form = new StatisticsSelectionForm();
                // The dialog is shown only when at least one child was found, and the export runs
                // only when it is confirmed with OK. StatisticsExportType.Value assumes the form
                // sets a type on OK.
                if (form.ShowDialog(MainControl.FindForm()) == DialogResult.OK)
                {
                    exporthelper.Export(childrenDictionary.Values.ToArray(), form.StatisticsExportType.Value);
                }
            }
            else
                MessageBox.Show(ctrl,"Kunne ikke finde nogen børn.");
        }

        private void menuItemCreate_Click(object sender, EventArgs e)
        {
            CreateClass();
        }

        /// <summary>
        /// Associate needs exactly one selected class, because only one is returned. Show accepts
        /// any number above zero, for example two selected classes enable Open but not Tilknyt.
        /// </summary>
        private void RecalcButtonLogic ()
        {
            if (usageMode == enumUsageMode.Associate)
            {
                ctrl.ButtonSearchClassAssociate.Enabled = (ctrl.cleverListViewSearchClassResult.SelectedItems.Count == 1);
            }
            else
            {
                switch (ctrl.cleverListViewSearchClassResult.SelectedItems.Count)
                {
                    case 0:
                        ctrl.ButtonSearchClassAssociate.Enabled = false;
                        break;

                    default:
                        ctrl.ButtonSearchClassAssociate.Enabled = true;
                        break;
                }
            }
        }

        private void cleverListViewSearchClassResult_SelectedIndexChanged(object sender, EventArgs e)
        {
            RecalcButtonLogic();
        }

        private void menuItemOpen_Click(object sender, EventArgs e)
        {
            // Routes the context menu item to the same action as the main button, passing null
            // sender and args, which neither handler reads.
            if (usageMode == enumUsageMode.Associate)
                ctrl_Associate(null, null);
            else
                ctrl_Show(null, null);
        }

        /// <summary>
        /// Recomputes enablement each time the menu opens. The show/associate rule mirrors
        /// RecalcButtonLogic, while mail merge needs exactly one selected class.
        /// </summary>
        private void contextMenu1_Popup(object sender, EventArgs e)
        {
            if (usageMode == enumUsageMode.Associate)
            {
                if (ctrl.cleverListViewSearchClassResult.SelectedItems.Count != 1)
                    ctrl.menuItemShowOrAssociate.Enabled = false;
                else
                    ctrl.menuItemShowOrAssociate.Enabled = true;
            }
            else
            {
                if (ctrl.cleverListViewSearchClassResult.SelectedItems.Count == 0)
                    ctrl.menuItemShowOrAssociate.Enabled = false;
                else
                    ctrl.menuItemShowOrAssociate.Enabled = true;
            }

            ctrl.menuItemMailMerge.Enabled = ctrl.cleverListViewSearchClassResult.SelectedItems.Count == 1;
            ctrl.menuItemCreateMultiActivities.Enabled = ctrl.cleverListViewSearchClassResult.SelectedItems.Count > 0;
            ctrl.menuItemAssignHealthcarePerson.Enabled = ctrl.cleverListViewSearchClassResult.SelectedItems.Count > 0;
            // Sums NumberOfChildren over the selection. Classes with 0 and 3 children give 3,
            // which keeps both child-based items enabled, while an all-empty selection gives 0 and
            // disables them.
            int numberOfChildren = 0;
            foreach (var classObject in ctrl.cleverListViewSearchClassResult.SelectedObjectsOfType<ClassObject>())
            {
                numberOfChildren += classObject.NumberOfChildren;
            }
            if (numberOfChildren == 0)
            {
                ctrl.menuItemCreateMultiActivities.Enabled = false;
                ctrl.menuItemAssignHealthcarePerson.Enabled = false;
            }
        } // contextMenu1_Popup

		private void ctrl_Associate (object sender, EventArgs e)
		{
            // Returns the selected class to the caller under "classObject" and completes this
            // function. Enablement rules keep this reachable only with exactly one selection.
            var evargs = new FunctionCompleteEventArgs();
            evargs.CompletionStatus = enumFunctionCompletionStatus.Successful;
            evargs.ReturnValues["classObject"] = ctrl.cleverListViewSearchClassResult.SelectedDataObject;
            OnFunctionCompletion(this, evargs);
        } // ctrl_Associate

        private void ShowClasses()
		{
			// open selected school classes
            if (ctrl.cleverListViewSearchClassResult.SelectedItems.Count == 0)
                return;

            // Launches F14000 once per selected class, each in its own new viewport built from the
            // class's ClassIdentifier, so three selected classes open three views.
            foreach (ClassObject classObject in ctrl.cleverListViewSearchClassResult.SelectedObjects)
            {
                var evargs = new LaunchFunctionEventAgrs("F14000");
                evargs.FuncArgs.Add("classObject", classObject);
                evargs.ViewPort = ViewPortProvider.getNewViewPort(classObject.ClassIdentifier, true);
                base.OnFunctionLaunchRequest(this, evargs);
            }
		} //open

        private void ctrl_Show(object sender, EventArgs e)
        {
            // open selected school classes
            ShowClasses();
        } //open

        private void CreateClass()
        {
            // create new class
            var evargs = new LaunchFunctionEventAgrs("F14100", createClassReturnDelegate);
            // The search box texts are passed on as starting values for the new class.
            evargs.ViewPort = null;
            evargs.FuncArgs.Add("schoolname", ctrl.textBoxSearchSchoolName.Text);
            evargs.FuncArgs.Add("schoolcode", ctrl.textBoxSearchSchoolCode.Text);
            evargs.FuncArgs.Add("classid", ctrl.TextBoxSearchClassId.Text);
            evargs.FuncArgs.Add("classlevel", ctrl.TextBoxSearchClassSchoolClassLevel.Text);
            evargs.FuncArgs.Add("classbranch", ctrl.textBoxClassBranch.Text);
            // Index 0 is skipped, matching the "-" entry given to Populate in DataReady. A person
            // is passed only for a real selection.
            if (ctrl.ComboBoxSearchClassHealthVisitor.SelectedIndex > 0)
            {
                evargs.FuncArgs.Add("person", ctrl.ComboBoxSearchClassHealthVisitor.SelectedItem);
            }
            OnFunctionLaunchRequest(this, evargs);
        } // CreateClass

		private void ctrl_Create (object sender, EventArgs e)
		{
            CreateClass();
		}

		private void ctrl_Search (object sender, EventArgs e)
		{
			// Each non-empty text box adds a starts-with filter on its field, and empty boxes add
			// nothing, so with all boxes blank only the combo box filters apply.
			DataFilterList filterList = new DataFilterList();
			// identifier
			if (ctrl.TextBoxSearchClassId.Text != "")
				filterList.Add(new SingleFieldStartsWithFilter("classIdentifier", ctrl.TextBoxSearchClassId.Text));
			// class level
			if (ctrl.TextBoxSearchClassSchoolClassLevel.Text != "")
				filterList.Add(new SingleFieldStartsWithFilter("classLevel", ctrl.TextBoxSearchClassSchoolClassLevel.Text));
            if (ctrl.textBoxClassBranch.Text != "")
                filterList.Add(new SingleFieldStartsWithFilter("classBranch", ctrl.textBoxClassBranch.Text));
			// school code
			if (ctrl.textBoxSearchSchoolCode.Text != "")
				filterList.Add(new SingleFieldStartsWithFilter("schoolCode", ctrl.textBoxSearchSchoolCode.Text));
			// school name
			if (ctrl.textBoxSearchSchoolName.Text != "")
				filterList.Add(new SingleFieldStartsWithFilter("school", ctrl.textBoxSearchSchoolName.Text));
            // active
            if (ctrl.comboBoxActive.SelectedIndex != 1)
                filterList.Add(new SingleFieldFilter("isActive", ctrl.comboBoxActive.SelectedIndex == 0));
			// dentist
            if (ctrl.ComboBoxSearchClassHealthVisitor.SelectedIndex > 0)
                filterList.Add(new HealthcarePersonFilter(((PersonObject)ctrl.ComboBoxSearchClassHealthVisitor.SelectedItem).DentistId));

			// do search    
            DataList found = DataManagerFactory.classDataManager.GetDataList(filterList);
			ctrl.cleverListViewSearchClassResult.Populate(found);
			// select first found child (force updating relations)
			if( ctrl.cleverListViewSearchClassResult.Items.Count > 0 ) 
			{
				// Selecting the first row also changes the selection, so the SelectedIndexChanged
				// handler recalculates the button state. With no results the previous state is
				// recalculated only on the next selection change.
				ctrl.cleverListViewSearchClassResult.Items[0].Selected = true;
				ctrl.cleverListViewSearchClassResult.Focus();
			}
		} // ctrl_Search

		private void ctrl_Cancel(object sender, EventArgs e)
		{
			// Completes with status Canceled and no return values. The button that raises this is
			// hidden when no caller waits for a result.
			FunctionCompleteEventArgs evargs = new FunctionCompleteEventArgs();
            evargs.CompletionStatus	= enumFunctionCompletionStatus.Canceled;
			OnFunctionCompletion(this, evargs);
		} // ctrl_Cancel

		// start funktionskald 
		public override void startFunction(FunctionArguments args)
		{
			// This function only starts through the parameterless overload; any call with
			// arguments throws.
			throw new ArgumentException("Search class does not support arguments.");
		} // startFunction

		public override void Dispose(bool disposing)
		{
            // Detached whether or not disposing is true, because the shared data manager would
            // otherwise keep this object reachable through the delegates and keep calling
            // EnsureFreshChildCount.
            DataManagerFactory.entityRelationDataManager.DataObjectCreated -= entityRelationDataManager_DataObjectCreated;
            DataManagerFactory.entityRelationDataManager.DataObjectRemoved -= entityRelationDataManager_DataObjectRemoved;
			if( disposing )
			{
				ctrl.cleverListViewSearchClassResult.SelectedIndexChanged -= cleverListViewSearchClassResult_SelectedIndexChanged;
			}
			base.Dispose(disposing);
		}

        public override void startFunction()
        {
            ctrl = new ctrlSearchClass();
            // Stays disabled until DataReady has attached the handlers.
            ctrl.Enabled = false;
            // A caller waiting for a result switches the screen to Associate mode. This must
            // happen before DataReady, which picks handlers by mode.
            if (base.IsCallbackRequired)
                usageMode = enumUsageMode.Associate;
            if (usageMode == enumUsageMode.Associate)
            {
                ctrl.ButtonSearchClassAssociate.Text = "&Tilknyt";
                ctrl.menuItemShowOrAssociate.Text = "&Tilknyt";
            }
            if (usageMode == enumUsageMode.Show)
            {
                ctrl.ButtonSearchClassAssociate.Text = "&Åbn";
                ctrl.menuItemShowOrAssociate.Text = "&Åbn";
            }

            MainControl = ctrl;
            ctrl.SendDigitalPost += LaunchDigitalPost;
            ctrl.cleverListViewSearchClassResult.ListViewFormat = new ClassSearchViewFormat();
            // The thread runs PrepareData. The control becomes usable only after DataReady runs.
            new Thread(new ThreadStart(PrepareData)).Start();
        } // startFunction

        private void LaunchDigitalPost(object sender, EventArgs e)
        {
            if (ctrl.cleverListViewSearchClassResult.SelectedItems.Count == 0)
            {
                return;
            }

            // A list, not a dictionary, so a child related to two selected classes is passed
            // twice. OfType below skips relation entries of other types instead of casting them.
            var children = new List<ChildObject>();

            foreach (ClassObject classObject in ctrl.cleverListViewSearchClassResult.SelectedObjectsOfType<ClassObject>())
            {
                var filterList = new DataFilterList();
                filterList.Add(new SingleFieldFilter("masterId", classObject.ClassId.ToString()));
                filterList.Add(new SingleFieldFilter("slaveType", EntityType.Child));
                DataList childRelations = DataManagerFactory.entityRelationDataManager.GetDataList(filterList);
                foreach (EntityRelationObject childRelation in childRelations.OfType<EntityRelationObject>())
                {
                    var child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(childRelation.SlaveId.ToString());
                    if(child != null)
                        children.Add(child);
                }
            }

            // Launched even when the selected classes yield no children, with an empty list.
            var evargs = new LaunchFunctionEventAgrs("M1120");
            evargs.FuncArgs.Add("children", children);
            OnFunctionLaunchRequest(this, evargs);
        }

        private void createClassReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            // Only a successful creation opens the new class in F14000 and then completes this
            // function, passing on the creator's result. Any other status leaves the search open
            // and unchanged.
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                var eventargs = new LaunchFunctionEventAgrs("F14000");
                ClassObject classObject = (ClassObject)fcea.ReturnValues["classObject"];
                eventargs.FuncArgs["classObject"] = classObject;
                // The second argument is true only when no caller waits for a result.
                eventargs.ViewPort = ViewPortProvider.getNewViewPort(classObject.ClassIdentifier, !IsCallbackRequired);
                OnFunctionLaunchRequest(this, eventargs);
                OnFunctionCompletion(this, fcea);
            }
        }

        private void MenuItemAssignHealthcarePerson_Click(object sender, EventArgs e)
        {
            // The selection is read later, in the callback, so classes selected when F1510
            // completes are the ones updated.
            var evargs = new LaunchFunctionEventAgrs("F1510", AssignHealthCarePersonReturnDelegate);
            OnFunctionLaunchRequest(this, evargs);
        }

        private void AssignHealthCarePersonReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                var childrenList = new Dictionary<int, ChildObject>();
                foreach (ClassObject classObject in ctrl.cleverListViewSearchClassResult.SelectedObjectsOfType<ClassObject>())
                {
                    var filterList = new DataFilterList();
                    filterList.Add(new SingleFieldFilter("masterId", classObject.ClassId.ToString()));
                    filterList.Add(new SingleFieldFilter("slaveType", EntityType.Child));
                    DataList childRelations = DataManagerFactory.entityRelationDataManager.GetDataList(filterList);
                    foreach (EntityRelationObject childRelation in childRelations)
                    {
                        // Skips relations whose slave id is already a key. This stops repeated
                        // lookups when classes share children.
                        if (!childrenList.ContainsKey(childRelation.SlaveId))
                        {
                            var child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(childRelation.SlaveId.ToString());
                            if (child != null)
                                childrenList[child.ChildId] = child;
                        }
                    }
                }

                foreach (ChildObject child in childrenList.Values)
                {
                    // Each (int?) cast turns a missing (null) value into null, clearing the field,
                    // and throws if the returned value is not an int.
                    child.localArea = (int?)fcea.ReturnValues["LocalAreaId"];
                    child.District = (int?)fcea.ReturnValues["DistrictId"];
                    child.HealthcarePerson = (int?)fcea.ReturnValues["PersonId"];

                    // Updates each child once, so a child in two selected classes is written once.
                    DataManagerFactory.childDataManager.Update(child);
                }

                // The singular message is used only for exactly one child. Zero children still
                // reports "0 børn opdateret".
                if(childrenList.Count == 1)
                    Framework.Statics.TMCStatusMessageHandler.Info(childrenList.Count + " barn opdateret", false);
                else
                    Framework.Statics.TMCStatusMessageHandler.Info(childrenList.Count + " børn opdateret", false);
            }
        }
    } // SearchClassUIP
}
