/*
 * Drives a Windows Forms screen that lists events in one of two modes: a search mode across all
 * events, or a mode fixed to a single child passed in the start arguments. startFunction picks the
 * mode, prepares the list and combos, and wires every handler. Searches, archive and reactivate
 * actions, person assignment and pane opening all read the list's current selection. In child mode
 * the list keeps one DataList that Refresh re-filters from the Show menu. After selection or data
 * changes, RefreshButtonLogic keeps the select-all checkbox and the action buttons in step with
 * the selection.
 */
using System.Windows.Forms;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Event.DL;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.Data;
using static PrireRel.Framework.Statics;
using log4net;
using System;
using PrireRel.Interfaces;

namespace PrireRel.ObdeRa.Event.UI
{
	public class EventsUIP : BaseUIP
	{
		#region Private Vars
		/// <summary>
		/// The control this class builds and drives; it is created in startFunction, so every other
		/// member needs startFunction to have run first.
		/// </summary>
		private ctrlEvents ctrl;
		private GeneralConfig config;
		/// <summary>
		/// Helper for Digital Post events, used for the event type id, the unsaved-document check
		/// and opening documents.
		/// </summary>
		private NemSMSHelper nemSMS;
		/// <summary>
		/// The child the list is fixed to; it stays null in search mode, and isSearchMode is
		/// derived from that.
		/// </summary>
		private ChildObject child;
		private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		#endregion

		public EventsUIP()
		{
			this.FunctionID = "F4101";
			this.FunctionName = "Events";
		}

		public override void startFunction()
		{
			// Passing null arguments leaves child unset, so the screen starts in search mode.
			this.startFunction(null);
		}

		private bool isSearchMode
		{
			get
			{
				return (this.child == null);
			}
		}

		public override void startFunction(FunctionArguments args)
		{
			// The child is taken only when the argument's runtime type is exactly ChildObject,
			// because GetType().Equals rejects subclasses; any other value leaves the screen in
			// search mode.
			if (args != null && args.Contains("childObject") && args["childObject"] != null && args["childObject"].GetType().Equals(typeof(ChildObject)))
			{
				this.child = (ChildObject)args["childObject"];
			}

			this.ctrl = new ctrlEvents();
			this.MainControl = this.ctrl;

		    this.config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
		    this.nemSMS = new NemSMSHelper();

			if (!isSearchMode)
			{
				// Child mode hides the search panel and drops the CPR column, since
				// PopulateFilterList limits the rows to this child's id.
				ctrl.panelTop.Height = 0;
				ctrl.cleverListViewEvents.Columns.Remove(ctrl.columnHeaderCPR);
			}

			// Column layouts are stored per mode, so the config name becomes "EventsTrue" in
			// search mode and "EventsFalse" in child mode.
			ctrl.cleverListViewEvents.ConfigName = this.FunctionName + isSearchMode.ToString();

			if (ctrl.cleverListViewEvents.LoadColumnConfig())
			{
				log.Debug("config loaded!");
			}
			else
			{
				log.Debug("config not loaded!");
			}

			ctrl.cleverListViewEvents.ListViewFormat = new EventsViewFormat();

			if (isSearchMode)
			{
				// These Populate calls add an "Alle" entry, and buttonSearch_Click treats index 0
				// as no filter for that combo.
				DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)).Populate(ctrl.comboBoxLocalArea, "Name", "Alle");
				DataManagerFactory.keywordManager.Populate("patientEventType", ctrl.comboBoxEventType, "Alle");
				// ClearSearch runs before the combo handlers below are attached, so its selection
				// changes do not call ValidateSearchButton at startup.
				this.ClearSearch();
			}
			else
			{
				// Child mode loads its rows at once; search mode waits for the search button.
				this.Refresh();
			}

			#region Event Bindings

			ctrl.cleverListViewEvents.SelectedIndexChanged += cleverListViewEvents_SelectedIndexChanged;

			ctrl.buttonSearch.Click += buttonSearch_Click;
			ctrl.menuItemMailMerge.Click += menuItemMailMerge_Click;
			ctrl.menuItemOpenDocument.Click += menuItemOpenDocument_Click;
			ctrl.menuItemAssignPatient.Click += menuItemAssignPatient_Click;
			ctrl.menuItemAssignRelation.Click += menuItemAssignRelation_Click;
			ctrl.menuItemOpenEditChild.Click += menuItemOpenEditChild_Click;

			ctrl.buttonEventArchive.Click += ctrl_ArchiveEvent;
			ctrl.menuItemArchiveEvents.Click += ctrl_ArchiveEvent;
			ctrl.buttonEventReActivate.Click += ctrl_ReActivateEvent;
			ctrl.menuItemUnarchiveEvents.Click += ctrl_ReActivateEvent;

			ctrl.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(comboBoxLocalArea_SelectedIndexChanged);
			ctrl.ButtonNewSearch.Click += ButtonNewSearch_Click;

			ctrl.contextMenuEvents.Popup += new EventHandler(contextMenuEvents_Popup);

			ctrl.checkBoxAllEvents.CheckedChanged += new System.EventHandler(checkBoxAllEvents_CheckedChanged);



			#endregion

			if (!isSearchMode)
			{
				foreach (MenuItem miChild in ctrl.contextMenuEvents.MenuItems)
				{
					// In child mode, every context menu entry except archive, unarchive and the
					// Show submenu is hidden.
					if (miChild != ctrl.menuItemArchiveEvents && miChild != ctrl.menuItemUnarchiveEvents && miChild != ctrl.menuItemShow)
						miChild.Visible = false;
				}

				ctrl.menuItemOpenEditChild.Visible = false;
			}
			else
			{
				// In search mode, open-child is the bold default item, and activating a row runs
				// it through cleverListViewEvents_ItemActivate.
				ctrl.menuItemOpenEditChild.DefaultItem = true;
				ctrl.menuItemSplitterShow.Visible = false;
				ctrl.menuItemShow.Visible = false;
				ctrl.cleverListViewEvents.ItemActivate += new EventHandler(cleverListViewEvents_ItemActivate);
				ctrl.comboBoxArchived.SelectedIndexChanged += new EventHandler(comboBoxArchived_SelectedIndexChanged);
			}

			// The three Show entries behave like radio buttons, and each change reloads the list
			// through Refresh.
			ctrl.menuItemShowAll.Click += SelectSingleMenuitem;
			ctrl.menuItemShowActive.Click += SelectSingleMenuitem;
			ctrl.menuItemShowArchived.Click += SelectSingleMenuitem;
		}

		/// <summary>
		/// Clicking an entry that is already checked returns early, so the list is not reloaded.
		/// Otherwise every sibling under the same parent is unchecked, the clicked entry is
		/// checked, and Refresh reads the new choice in PopulateFilterList.
		/// </summary>
		private void SelectSingleMenuitem(object sender, EventArgs e)
		{
			var mi = (MenuItem)sender;
			if (mi.Checked)
				return;

			foreach (var mic in mi.Parent.MenuItems)
			{
				((MenuItem)mic).Checked = false;
			}

			mi.Checked = true;
			this.Refresh();
		}

		void cleverListViewEvents_ItemActivate(object sender, EventArgs e)
		{
			ctrl.menuItemOpenEditChild.PerformClick();
		}

		/// <summary>
		/// The first call creates the DataList and subscribes to its changes. Later calls reuse
		/// that list, replacing its filters and refreshing it, so the subscription is made only
		/// once and Dispose can remove it.
		/// </summary>
		private void Refresh()
		{
			if (ctrl.cleverListViewEvents.DataList == null)
			{
				var dfl = new DataFilterList();

				this.PopulateFilterList(dfl);

				ctrl.cleverListViewEvents.DataList = DataManagerFactory.eventDataManager.GetDataList(dfl);
				ctrl.cleverListViewEvents.DataList.DataListChanged += DataList_DataListChanged;
			}
			else
			{
				// Filters are cleared first because PopulateFilterList only appends; otherwise
				// filters from earlier calls would pile up.
				ctrl.cleverListViewEvents.DataList.Filters.Clear();
				this.PopulateFilterList(ctrl.cleverListViewEvents.DataList.Filters);
				ctrl.cleverListViewEvents.DataList.Refresh();
			}
			this.RefreshButtonLogic();
		}

		private void DataList_DataListChanged(object sender, DataListChangedEventArgs args)
		{
			this.RefreshButtonLogic();
		}

		/// <summary>
		/// Always filters by the child's id, so it relies on child being set. The archived filter
		/// follows the Show menu: Active adds archived=false, Archived adds archived=true, and any
		/// other checked entry adds no archived filter.
		/// </summary>
		private void PopulateFilterList(DataFilterList dfl)
		{
			dfl.Add(new SingleFieldFilter("entityId", this.child.ChildId));
			if (ctrl.menuItemShowActive.Checked)
			{
				dfl.Add(new SingleFieldFilter("archived", false));
			}
			else if (ctrl.menuItemShowArchived.Checked)
			{
				dfl.Add(new SingleFieldFilter("archived", true));
			}
		}

		/// <summary>
		/// Builds a new filter list from the search controls on each click and fills the list with
		/// the result. For example, local area at index 2, event type at index 0 and archived at
		/// index 1 give a clinic filter, an archived=false filter and the date range.
		/// </summary>
		private void buttonSearch_Click(object sender, EventArgs e)
		{
			var dfl = new DataFilterList();
			DataFilter df;
			if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
			{
				df = new SingleFieldFilter("clinicId", ctrl.comboBoxLocalArea.SelectedValue);
				dfl.Add(df);
			}

			if (ctrl.comboBoxEventType.SelectedIndex > 0)
			{
				df = new SingleFieldFilter("type", ctrl.comboBoxEventType.SelectedValue);
				dfl.Add(df);
			}

			// Index 0 adds no archived filter, index 1 keeps only active events and index 2 keeps
			// only archived ones; ArchiveEvent relies on the same meaning.
			switch (ctrl.comboBoxArchived.SelectedIndex)
			{
				case 1:
					df = new SingleFieldFilter("archived", false);
					dfl.Add(df);
					break;
				case 2:
					df = new SingleFieldFilter("archived", true);
					dfl.Add(df);
					break;
			}

			// The timestamp range is always added, so an empty search still covers only the dates
			// chosen in the pickers.
			dfl.Add(new SingleFieldDateRangeFilter(PatientEventObject.ITEM_TIMESTAMP, ctrl.simpleDateTimePickerFrom.Value, ctrl.simpleDateTimePickerTo.Value));

			ctrl.cleverListViewEvents.Populate(DataManagerFactory.eventDataManager.GetDataList(dfl));

			// The singular message is used only for exactly one hit.
			if (ctrl.cleverListViewEvents.Items.Count == 1)
				TMCStatusMessageHandler.Info("1 hændelse fundet", true);
			else
				TMCStatusMessageHandler.Info(string.Format("{0} hændelser fundet", ctrl.cleverListViewEvents.Items.Count), true);
		}

		private void menuItemMailMerge_Click(object sender, EventArgs e)
		{
			// Collects the distinct children behind the selected events; events whose entity is
			// not found as a child are skipped, and Contains keeps a child from being added twice.
			var events = ctrl.cleverListViewEvents.SelectedObjectsOfType<EventObject>();
			var children = new System.Collections.Generic.List<ChildObject>();
			foreach (EventObject obj in events)
			{
				var child = DataManagerFactory.childDataManager.GetObjectByID(obj.EntityId.ToString()) as ChildObject;
				if (child != null && !children.Contains(child))
					children.Add(child);
			}

			// Launches function F750 with the collected list under the "children" key.
			LaunchFunctionEventAgrs lfea = new LaunchFunctionEventAgrs("F750");
			lfea.FuncArgs.Add("children", children);
			base.OnFunctionLaunchRequest(this, lfea);
		}

		/// <summary>
		/// Archives every selected event and reports the result in the status bar. Each false
		/// return from ArchiveEvent counts as an error, which covers both events already archived
		/// and failed updates. For example, 3 selected with 1 already archived gives eventTotal 2
		/// and errorCounter 1, so the message reports 3 chosen, 2 archived and 1 already archived.
		/// </summary>
		private void ctrl_ArchiveEvent(object sender, EventArgs e)
		{
			int eventTotal = 0;
			int errorCounter = 0;
			// When any selected Digital Post event is not yet saved to the document store, the
			// user must confirm; answering No leaves every event unchanged.
			if (!nemSMS.AllDigitalPostEventsAreSavedToDocumentStore(ctrl.cleverListViewEvents.SelectedObjectsOfType<PatientEventObject>()))
			{
				if (MessageBox.Show("Du er ved at afvikle Digital Post hændelser, som endnu ikke er gemt i dokumentskabet. Vil du fortsætte?", "Advarsel", MessageBoxButtons.YesNo) == DialogResult.No)
				{
					ctrl.cleverListViewEvents.Focus();
					return;
				}
			}
			if (ctrl.cleverListViewEvents.SelectedItems.Count > 0)
			{
				foreach (EventObject objEvent in ctrl.cleverListViewEvents.SelectedObjects)
				{
					if (ArchiveEvent(objEvent, true))
					{
						eventTotal++;
					}
					else
					{
						errorCounter++;
					}
				}
			}
			if (errorCounter == 0)
			{
				if (eventTotal == 1)
				{
					TMCStatusMessageHandler.Info("1 hændelse blev afviklet.", true);
				}
				else
				{
					TMCStatusMessageHandler.Info(eventTotal + " hændelser blev afviklet.", true);
				}
			}
			else if (eventTotal + errorCounter == 1)
			{
				TMCStatusMessageHandler.Info("1 hændelse valgt - heraf blev " + eventTotal + " afviklet og " + errorCounter + " var allerede afviklet.", true);
			}
			else
			{
				TMCStatusMessageHandler.Info((eventTotal + errorCounter) + " hændelser valgt - heraf blev " + eventTotal + " afviklet og " + errorCounter + " var allerede afviklet.", true);
			}
			ctrl.cleverListViewEvents.Focus();
		}

		/// <summary>
		/// Sets Archived to doArchive on one event and saves it. Returns true only when the event
		/// changed and was saved; it returns false with no update when the event is already in that
		/// state, and also when the update throws.
		/// </summary>
		private bool ArchiveEvent(EventObject objEvent, bool doArchive)
		{
			bool setArchived;
			if (doArchive)
			{
				log.Debug("Denne event '" + objEvent.EventId + "' afvikles.");
				setArchived = true;
			}
			else
			{
				log.Debug("Denne event '" + objEvent.EventId + "' genindsættes.");
				setArchived = false;
			}

			try
			{
				// Because this early return exists, the catch block can restore the old state by
				// negating setArchived.
				if (objEvent.Archived == setArchived)
					return false;

				objEvent.Archived = setArchived;
				// The state date and user name are recorded next to the new archived flag before
				// the single Update call.
				objEvent.CurrentStateDate = DateTime.Now;
				objEvent.CurrentStateUserName = TMCUser.Name;
				DataManagerFactory.eventDataManager.Update(objEvent);
				// In search mode the row is removed when the event no longer fits the archived
				// combo (index 1 is active only, index 2 archived only); otherwise the row is
				// redrawn to show its new state.
				if (this.isSearchMode)
				{
					if (objEvent.Archived && ctrl.comboBoxArchived.SelectedIndex == 1)
					{
						ctrl.cleverListViewEvents.Remove(objEvent);
					}
					else if (!objEvent.Archived && ctrl.comboBoxArchived.SelectedIndex == 2)
					{
						ctrl.cleverListViewEvents.Remove(objEvent);
					}
					else
					{
						ctrl.cleverListViewEvents.Rebuild(objEvent);
					}
				}

				RefreshButtonLogic();
				// Reselects the focused row after the list changed, so the selection stays on the
				// user's current row.
				if (ctrl.cleverListViewEvents.FocusedItem != null)
					ctrl.cleverListViewEvents.FocusedItem.Selected = true;
				return true;
			}
			catch (Exception exp)
			{
				// Puts the in-memory flag back to its value before the change so the object
				// matches what is stored.
				objEvent.Archived = !setArchived;
				log.Error("Exception in ArchiveEvent: " + exp.Message, exp);
				MessageBox.Show("Der opstod en fejl under opdatering af hændelsen:\n\n" + exp.Message, "Fejl");
				return false;
			}
		}

		/// <summary>
		/// Same flow as ctrl_ArchiveEvent but with doArchive false. There is no Digital Post check
		/// here, and the success message always uses the plural form, even for one event.
		/// </summary>
		private void ctrl_ReActivateEvent(object sender, EventArgs e)
		{
			int eventTotal = 0;
			int errorCounter = 0;
			if (ctrl.cleverListViewEvents.SelectedItems.Count > 0)
			{
				foreach (EventObject objEvent in ctrl.cleverListViewEvents.SelectedObjects)
				{
					log.Debug("Denne event '" + objEvent.EventId + "' re-aktiveres.");
					if (ArchiveEvent(objEvent, false))
					{
						eventTotal++;
					}
					else
					{
						errorCounter++;
					}
				}
			}
			if (errorCounter == 0)
			{
				TMCStatusMessageHandler.Info(eventTotal + " hændelser blev reaktiveret.", true);
			}
			else
			{
				TMCStatusMessageHandler.Info((eventTotal + errorCounter) + " hændelser valgt - heraf blev " + eventTotal + " reaktiveret og " + errorCounter + " var allerede reaktiveret.", true);
			}
			ctrl.cleverListViewEvents.Focus();
		}

		private void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
		{
			this.ValidateSearchButton();
		}

		/// <summary>
		/// Search stays disabled while the local area is at "Alle" (index 0), unless the archived
		/// combo is at index 1. For example, area index 0 with archived index 2 disables it, and
		/// area index 0 with archived index 1 enables it.
		/// </summary>
		private void ValidateSearchButton()
		{
			if (ctrl.comboBoxArchived.SelectedIndex != 1 && ctrl.comboBoxLocalArea.SelectedIndex == 0)
			{
				ctrl.buttonSearch.Enabled = false;
			}
			else
			{
				ctrl.buttonSearch.Enabled = true;
			}
		}

		private void ClearSearch()
		{
			// A DefaultLocalAreaId of -1 means no default, so index 0 is selected. If the default
			// id is not in the combo, the current selection is left as it is.
			if (config.DefaultLocalAreaId != -1)
			{
				if (ctrl.comboBoxLocalArea.ContainsValue(config.DefaultLocalAreaId.ToString()))
				{
					ctrl.comboBoxLocalArea.SelectedValue = config.DefaultLocalAreaId.ToString();
				}
			}
			else
			{
				ctrl.comboBoxLocalArea.SelectedIndex = 0;
			}

			// The date range is reset from a fixed early date up to now, so the next search covers
			// nearly all events.
			ctrl.simpleDateTimePickerFrom.DateTime = new DateTime(1970, 1, 1);
			ctrl.simpleDateTimePickerTo.Value = DateTime.Now;
			ctrl.comboBoxArchived.SelectedIndex = 1;

			// Only the rows are cleared here; no new search runs until the user clicks search.
			ctrl.cleverListViewEvents.Items.Clear();

			TMCStatusMessageHandler.Info(string.Empty, false);

			RefreshButtonLogic();

		}

		private void ButtonNewSearch_Click(object sender, EventArgs e)
		{
			this.ClearSearch();
		}

		private void contextMenuEvents_Popup(object sender, EventArgs e)
		{
			// The menu state is built from only the selected items that are PatientEventObject.
			// onlyDigitalPost turns false once any of them is not Digital Post.
			// digitalPostEntityIdNotSet turns false once a Digital Post event without an entity id
			// is found.
			bool onlyDigitalPost = true;
			bool digitalPostEntityIdNotSet = true;
			bool noEvents = false;
			PatientEventObject[] events = ctrl.cleverListViewEvents.SelectedObjectsOfType<PatientEventObject>();
			if (events.Length == 0)
				noEvents = true;
			else foreach (PatientEventObject patientEventObject in events)
			{
				if (patientEventObject.Type != this.nemSMS.EventTypeIdForDigitalPost)
				{
					onlyDigitalPost = false;
				}
				else if (digitalPostEntityIdNotSet)
				{
					if (!patientEventObject.EntityId.HasValue)
					{
						digitalPostEntityIdNotSet = false;
					}
				}
			}

			// Open document requires NemSMS to be enabled and a non-empty selection made up only
			// of Digital Post events.
			ctrl.menuItemOpenDocument.Enabled = DataManagerFactory.keywordManager.EnableNemSMS && onlyDigitalPost != false && !noEvents;
			// Assigning also requires that at least one selected Digital Post event has no entity
			// id, which is when digitalPostEntityIdNotSet has become false.
			ctrl.menuItemAssignPatient.Enabled = DataManagerFactory.keywordManager.EnableNemSMS && onlyDigitalPost != false && !digitalPostEntityIdNotSet && !noEvents;
			ctrl.menuItemAssignRelation.Enabled = DataManagerFactory.keywordManager.EnableNemSMS && onlyDigitalPost != false && !digitalPostEntityIdNotSet && !noEvents;
			// Open child needs exactly one selected patient event that is linked to an entity.
			ctrl.menuItemOpenEditChild.Enabled = events.Length == 1 && events[0].EntityId.HasValue;
			ctrl.menuItemUnarchiveEvents.Enabled = ctrl.cleverListViewEvents.SelectedItems.Count > 0;
			ctrl.menuItemArchiveEvents.Enabled = ctrl.cleverListViewEvents.SelectedItems.Count > 0;
			ctrl.menuItemMailMerge.Enabled = ctrl.cleverListViewEvents.SelectedItems.Count > 0;
		}

		private void checkBoxAllEvents_CheckedChanged(object sender, EventArgs e)
		{
			// Both handlers are detached while SelectAll or DeselectAllItems runs, so the
			// selection events do not fire RefreshButtonLogic for every item. The checkbox change
			// caused by that refresh would otherwise re-enter this method.
			ctrl.cleverListViewEvents.SelectedIndexChanged -= cleverListViewEvents_SelectedIndexChanged;
			ctrl.checkBoxAllEvents.CheckedChanged -= checkBoxAllEvents_CheckedChanged;
			if (((CheckBox)sender).Checked)
			{
				ctrl.cleverListViewEvents.SelectAll();
			}
			else
			{
				ctrl.cleverListViewEvents.DeselectAllItems();
			}
			ctrl.cleverListViewEvents.Focus();
			ctrl.checkBoxAllEvents.CheckedChanged += checkBoxAllEvents_CheckedChanged;
			ctrl.cleverListViewEvents.SelectedIndexChanged += cleverListViewEvents_SelectedIndexChanged;
			// The selection handler is called once by hand after reattaching, so the buttons and
			// checkbox match the final selection.
			cleverListViewEvents_SelectedIndexChanged(null, null);
		}

		private void cleverListViewEvents_SelectedIndexChanged(object sender, EventArgs e)
		{
			RefreshButtonLogic();
		}

		private void RefreshButtonLogic()
		{
			// The checkbox is checked only when the list has rows and all of them are selected; an
			// empty list leaves it unchecked.
			if (ctrl.cleverListViewEvents.Items.Count > 0 && ctrl.cleverListViewEvents.Items.Count == ctrl.cleverListViewEvents.SelectedItems.Count)
			{
				// The handler is detached while Checked is set, so changing the box here does not
				// trigger select-all or deselect-all.
				ctrl.checkBoxAllEvents.CheckedChanged -= checkBoxAllEvents_CheckedChanged;
				ctrl.checkBoxAllEvents.Checked = true;
				ctrl.checkBoxAllEvents.CheckedChanged += checkBoxAllEvents_CheckedChanged;
			}
			else
			{
				ctrl.checkBoxAllEvents.CheckedChanged -= checkBoxAllEvents_CheckedChanged;
				ctrl.checkBoxAllEvents.Checked = false;
				ctrl.checkBoxAllEvents.CheckedChanged += checkBoxAllEvents_CheckedChanged;
			}
			// Archive and reactivate are both enabled whenever anything is selected, whatever the
			// archived state of the selected events.
			ctrl.buttonEventReActivate.Enabled = ctrl.cleverListViewEvents.SelectedItems.Count > 0;
			ctrl.buttonEventArchive.Enabled = ctrl.cleverListViewEvents.SelectedItems.Count > 0;
		}

		private void comboBoxArchived_SelectedIndexChanged(object sender, EventArgs e)
		{
			this.ValidateSearchButton();
		}

		private void menuItemAssignPatient_Click(object sender, EventArgs e)
		{
			// Asks for confirmation once for each selected event that already has an entity;
			// answering anything but Yes stops before the picker opens.
			foreach (object obj in ctrl.cleverListViewEvents.SelectedDataObjects)
			{
				if (((PatientEventObject)obj).EntityId.HasValue && MessageBox.Show("En eller flere hændelser er allerede tilknyttet en person. Hvis du fortsætter vil du ændre disse hændelser. Vil du fortsætte?", "Advarsel", MessageBoxButtons.YesNo) != DialogResult.Yes)
				{
					return;
				}
			}
			var args = new FunctionArguments();
			args.Add("MultiSelectsAllowed", false);
			// Opens F1500 with single selection only. The chosen person comes back through
			// selectedPersonCallback, which links it to the current selection.
			var lfea = new LaunchFunctionEventAgrs("F1500", new UIPCallBackDelegate(this.selectedPersonCallback), args);
			lfea.ViewPort = null;
			base.OnFunctionLaunchRequest(this, lfea);
		}

		private void menuItemAssignRelation_Click(object sender, EventArgs e)
		{
			foreach (object obj in ctrl.cleverListViewEvents.SelectedDataObjects)
			{
				if (((PatientEventObject)obj).EntityId.HasValue && MessageBox.Show("En eller flere hændelser er allerede tilknyttet en person. Hvis du fortsætter vil du ændre disse hændelser. Vil du fortsætte?", "Advarsel", MessageBoxButtons.YesNo) != DialogResult.Yes)
				{
					return;
				}
			}
			var args = new FunctionArguments();
			args.Add("MultiSelectsAllowed", false);
			// Same flow as menuItemAssignPatient_Click, but it opens F2300; the same callback
			// handles the result.
			var lfea = new LaunchFunctionEventAgrs("F2300", new UIPCallBackDelegate(this.selectedPersonCallback), args);
			lfea.ViewPort = null;
			base.OnFunctionLaunchRequest(this, lfea);
		}

		/// <summary>
		/// Runs only on successful completion. It looks for a child under "childObject" first and a
		/// parent under "parentObject" second, then writes that person's EntityId to each selected
		/// event and saves it. Any failure is logged and rethrown as an ApplicationException
		/// carrying the message.
		/// </summary>
		private void selectedPersonCallback(FunctionCompleteEventArgs fcea)
		{
			if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				IPerson person = null;
				person = fcea.ReturnValues["childObject"] as ChildObject;
				if (person == null)
				{
					person = fcea.ReturnValues["parentObject"] as ParentObject;
				}
				try
				{
					if (person == null)
					{
						throw new ApplicationException("Den valgte person kunne ikke identificeres - og kan derfor ikke tilknyttes hændelsen");
					}
					foreach (PatientEventObject patientEventObject in ctrl.cleverListViewEvents.SelectedDataObjects)
					{
						PatientEventObject patientEventObject2 = DataManagerFactory.eventDataManager.GetObjectByID(patientEventObject.EventId.ToString()) as PatientEventObject;
						DataManagerFactory.eventDataManager.Update(patientEventObject2);
						patientEventObject.EntityId = person.EntityId;
						DataManagerFactory.eventDataManager.Update(patientEventObject);
					}
				}
				catch (Exception exp)
				{
					log.Error("Exception in selectPersonCallback: " + exp.Message, exp);
					throw new ApplicationException("Der opstod en fejl under tilknytning af person til hændelse:\n\n" + exp.Message);
				}
			}
		}

		private void menuItemOpenDocument_Click(object sender, EventArgs e)
		{
			var patientEventObjects = ctrl.cleverListViewEvents.SelectedObjectsOfType<PatientEventObject>();
			if (patientEventObjects != null && patientEventObjects.Length != 0)
				foreach (var patientEventObject in patientEventObjects)
				{
					OpenDocument(patientEventObject);
				}
		}

		/// <summary>
		/// Looks up the event's entity as a child first, then as a parent. The helper is told only
		/// whether a person was found.
		/// </summary>
		private void OpenDocument(PatientEventObject objEvent)
		{
			IPerson person = null;
			if (objEvent.EntityId.HasValue)
			{
				person = DataManagerFactory.childDataManager.GetObjectByID(Convert.ToString(objEvent.EntityId.Value)) as ChildObject;
				if (person == null)
				{
					person = DataManagerFactory.parentDataManager.GetObjectByID(Convert.ToString(objEvent.EntityId.Value)) as ParentObject;
				}
			}
			this.nemSMS.OpenAndSaveDocumentsFromEvent(objEvent, person != null);
		}

		/// <summary>
		/// Opens an edit pane for the person behind each selected event; only the first pane opened
		/// gets focus.
		/// </summary>
		private void menuItemOpenEditChild_Click(object sender, EventArgs e)
		{
			bool focusFirst = true;
			ChildObject childObject = null;
			ParentObject parentObject = null;
			var digitalPostEvents = new System.Collections.Generic.List<PatientEventObject>();
			foreach (EventObject obj in ctrl.cleverListViewEvents.SelectedObjects)
			{
				if (obj.EntityId.HasValue)
				{
					childObject = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(Convert.ToString(obj.EntityId.Value));
					if (childObject != null)
					{
						this.OpenEditChildPane(childObject, focusFirst);
						focusFirst = false;
					}
					else
					{
						parentObject = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(Convert.ToString(obj.EntityId.Value));
						if (parentObject != null)
						{
							this.OpenEditParentPane(parentObject, focusFirst);
							focusFirst = false;
						}
					}
					// In callback mode, OpenEditChildPane and OpenEditParentPane report completion
					// instead of opening a pane, so the loop stops after the first person found.
					if (this.IsCallbackRequired && !focusFirst)
						break;
				}
				else if (obj.Type == this.nemSMS.EventTypeIdForDigitalPost)
				{
					digitalPostEvents.Add(obj);
				}
			}
			if (DataManagerFactory.keywordManager.EnableNemSMS && digitalPostEvents.Count > 0 && MessageBox.Show(digitalPostEvents.Count + " Digital Post hændelse(r) er ikke tilknyttet et barn/forældre. Vil du i stedet åbne de(t) relatere(de) dokument(er)?", "Åbn tilknyttet dokument", MessageBoxButtons.YesNo) == DialogResult.Yes)
				foreach (var patientEvent in digitalPostEvents)
				{
					OpenDocument(patientEvent);
				}
		}

		/// <summary>
		/// In callback mode, the child is returned to the caller as a one-element array under
		/// "childObjects". Otherwise F1100 is launched in a new viewport keyed by the child's CPR,
		/// and nothing is launched when no viewport is returned.
		/// </summary>
		private void OpenEditChildPane(ChildObject objChild, bool focusFirst)
		{
			var fcea = new FunctionCompleteEventArgs();

			if (this.IsCallbackRequired)
			{
				fcea.CompletionStatus = enumFunctionCompletionStatus.Successful;
				fcea.ReturnValues["childObjects"] = new ChildObject[] { objChild };
				base.OnFunctionCompletion(this, fcea);
			}
			else
			{
				var lfea = new LaunchFunctionEventAgrs("F1100");
				lfea.FuncArgs["childObject"] = objChild;
				lfea.ViewPort = ViewPortProvider.getNewViewPort(objChild.Cpr, focusFirst, true);
				if (lfea.ViewPort != null)
				{
					base.OnFunctionLaunchRequest(this, lfea);
				}
			}
		}

		/// <summary>
		/// Parent version of OpenEditChildPane: it returns "parentObjects" in callback mode, and
		/// otherwise launches F2100 in a viewport keyed by the parent's CPR.
		/// </summary>
		private void OpenEditParentPane(ParentObject objParent, bool focusFirst)
		{
			var fcea = new FunctionCompleteEventArgs();

			if (this.IsCallbackRequired)
			{
				fcea.CompletionStatus = enumFunctionCompletionStatus.Successful;
				fcea.ReturnValues["parentObjects"] = new ParentObject[] { objParent };
				base.OnFunctionCompletion(this, fcea);
			}
			else
			{
				var lfea = new LaunchFunctionEventAgrs("F2100");
				lfea.FuncArgs["parentObject"] = objParent;
				lfea.ViewPort = ViewPortProvider.getNewViewPort(objParent.Cpr, focusFirst, true);
				if (lfea.ViewPort != null)
				{
					base.OnFunctionLaunchRequest(this, lfea);
				}
			}
		}

		public override void Dispose()
		{
			// Detaches the handler added in Refresh, so the data list stops calling
			// RefreshButtonLogic on this instance after disposal.
			if (ctrl.cleverListViewEvents.DataList != null)
				ctrl.cleverListViewEvents.DataList.DataListChanged -= DataList_DataListChanged;

			base.Dispose();
		}
	}
}
