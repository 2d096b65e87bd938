/*
 * Shows a list of home-visit journal schemas for one child and hosts the selected schema's
 * function in the control's content panel. startFunction needs a "child" argument and builds the
 * menu, giving each item its own business manager. It then hooks selection and selects the first
 * item. The first time an item is selected, a child function is launched into panelContent, and
 * its control and task ID are cached on that item. Later selections only show the cached control
 * and notify that process again. Object pushes from child processes either refresh the menu or are
 * passed upward.
 */
namespace PrireRel.ObdeRa.Child.UI.Infants
{
	using log4net;
	using System;
	using System.ComponentModel;
	using System.Reflection;
	using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
	using PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema;
	using PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema;
	using PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema;
	using PrireRel.ObdeRa.Child.BM.MaternityVisitSchema;
	using PrireRel.ObdeRa.Child.BM.NineMonthFollowUpSchema;
	using PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema;
	using PrireRel.ObdeRa.Child.DL;
	using PrireRel.ObdeRa.Data;
	using PrireRel.ObdeRa.Framework;
	using static PrireRel.ObdeRa.Framework.Delegates;

	public class InfantsUIP : BaseUIP
	{
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		private ctrlInfants _ctrl;

		private ChildObject _objChild;

		public InfantsUIP()
		{
			FunctionID = "F20000";
			FunctionName = "Shows the infants control";
		}

		public override void startFunction()
		{
			startFunction(null);
		}

		public override void startFunction(FunctionArguments args)
		{
			// The control is created and assigned to MainControl before the argument checks, so
			// MainControl is already set when a check throws.
			_ctrl = new ctrlInfants();
			MainControl = _ctrl;
			if (args == null)
			{
				throw new InvalidOperationException("Cannot call this w/o parameters");
			}
			if (args["child"] == null)
			{
				throw new ArgumentException("Missing argument", "Child");
			}
			_objChild = (ChildObject)args["child"];
			initMenu(_objChild);
			// The handler is subscribed only after initMenu has bound the list, so binding
			// launches nothing. Setting index 0 then opens the first schema through the handler.
			_ctrl.listBoxMenu.SelectedIndexChanged += listBoxMenu_SelectedIndexChanged;
            _ctrl.listBoxMenu.SelectedIndex = 0;
		}

		private void listBoxMenu_SelectedIndexChanged(object sender, EventArgs e)
		{
			JournalSchemaListItem journalSchemaListItem = (JournalSchemaListItem)((System.Windows.Forms.ListBox)sender).SelectedItem;
			_ctrl.groupBoxContent.Text = journalSchemaListItem.Titel;
			// Every control already in the panel is hidden, including those of earlier items, so
			// only the chosen schema's control stays visible.
			foreach (System.Windows.Forms.Control control in _ctrl.panelContent.Controls)
			{
				control.Visible = false;
			}
			// The item was opened before, so its cached control is shown again and its process
			// gets an empty-argument notification instead of a new launch.
			if (journalSchemaListItem.ctrl != null)
			{
				journalSchemaListItem.ctrl.Visible = true;
				GetChildProcess(journalSchemaListItem.TaskID).NotifyEnvironmentChange(new FunctionArguments());
				return;
			}
			LaunchFunctionEventAgrs launchFunctionEventAgrs = new LaunchFunctionEventAgrs(journalSchemaListItem.FunctionID);
			launchFunctionEventAgrs.FuncArgs.Add("child", _objChild);
			launchFunctionEventAgrs.FuncArgs.Add("businessManager", journalSchemaListItem.BM);
			launchFunctionEventAgrs.ViewPort = _ctrl.panelContent;
			OnFunctionLaunchRequest(this, launchFunctionEventAgrs);
			// TaskID is read after OnFunctionLaunchRequest returns, so it is whatever the launch
			// handling set on the event args. It is cached below so the next selection takes the
			// branch above.
			GetChildProcess(launchFunctionEventAgrs.TaskID).ObjectPush += InfantsUIP_ObjectPush;
			journalSchemaListItem.ctrl = GetChildProcess(launchFunctionEventAgrs.TaskID).MainControl;
			journalSchemaListItem.TaskID = launchFunctionEventAgrs.TaskID;
			GetChildProcess(launchFunctionEventAgrs.TaskID).NotifyEnvironmentChange(new FunctionArguments());
		}

		private void InfantsUIP_ObjectPush(IUIProcess sender, ObjectPushEventArgs objects)
		{
			if (objects.PushedObjects.Count == 0)
			{
				((BindingList<JournalSchemaListItem>)_ctrl.listBoxMenu.DataSource).ResetBindings();
			}
			else
			{
				log.DebugFormat("Push event first argument is : {0}", objects.PushedObjects.GetEnumerator().MoveNext());
				// Only pushes that carry one of these three markers are forwarded upward, with
				// code 1 and the same collection; any other non-empty push is dropped.
				if (objects.PushedObjects.Contains("HealthChartDataSaved"))
				{
					OnObjectPush(this, new ObjectPushEventArgs(1, objects.PushedObjects));
				}
				else if (objects.PushedObjects.Contains("DietDataSaved"))
				{
					OnObjectPush(this, new ObjectPushEventArgs(1, objects.PushedObjects));
				}
				else if (objects.PushedObjects.Contains("ChildDetailsDataSaved"))
				{
					OnObjectPush(this, new ObjectPushEventArgs(1, objects.PushedObjects));
				}
			}
		}

		private void initMenu(ChildObject child)
		{
            // Six schemas are always listed in this order, and the SUS item is added seventh only
            // when EnableSUS is set. Each item gets a new business manager for this ChildId, which
            // the launch passes as "businessManager".
            var items = new BindingList<JournalSchemaListItem>();
            items.Add(new JournalSchemaListItem("Barsel/Tdl. besøg", "F3700", child.Cpr, new MaternityVisitBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            items.Add(new JournalSchemaListItem("Udviklingsskema", "F5300", child.Cpr, new DevelopmentSchemaBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            items.Add(new JournalSchemaListItem(SchemaUIHelper.SchemaTextA1 + " Etabl. besøg", "F3100", child.Cpr, new EstablishingVisitationBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            items.Add(new JournalSchemaListItem(SchemaUIHelper.SchemaTextB1 + " 2-3 mdr. besøg", "F3200", child.Cpr, new TwoToThreeMonthVisitBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            items.Add(new JournalSchemaListItem(SchemaUIHelper.SchemaTextC1 + " 4-6 mdr. besøg", "F3300", child.Cpr, new FourToSixMonthVisitBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            items.Add(new JournalSchemaListItem(SchemaUIHelper.SchemaTextD1 + " 8-10 mdr. besøg", "F3400", child.Cpr, new EightToTenMonthVisitBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));

            if (DataManagerFactory.keywordManager.EnableSUS)
            {
                items.Add(new JournalSchemaListItem("SUS 9-10 mdr.", "F4000", child.Cpr, new NineMonthFollowUpBusinessManager(child.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager)));
            }
            // DisplayMember is set before DataSource, so items are shown by TitelAndDocumentedDate
            // from the first bind.
            _ctrl.listBoxMenu.DisplayMember = "TitelAndDocumentedDate";
			_ctrl.listBoxMenu.DataSource = items;
			// This leaves no item selected after binding; startFunction selects index 0
			// afterwards.
			_ctrl.listBoxMenu.SelectedItems.Clear();
		}
	}
}
