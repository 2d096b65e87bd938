/*
 * Runs the icon picker as a framework function whose main control is a ctrlIconPicker. Starting it
 * fills the available list from the comma-separated BMEIcons item of the GlobalSettings keyword.
 * The user moves icons into the selected list, and the result goes back through the function
 * completion event. OK returns the selected icon names joined with commas under the "Icons" return
 * value, and Cancel raises completion with no return values.
 */
using System;
using System.Windows.Forms;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Designer;
using PrireRel.General;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Designer
{
	/// <summary>
	/// Summary description for IconPickerUIP.
	/// </summary>
	public class IconPickerUIP : ToolContextUIPBase
	{
		ctrlIconPicker ctrl;

		public override void startFunction()
		{
			base.startFunction ();

			// The control must exist and be set as MainControl before FillAvailableIcons runs,
			// because that method writes straight into ctrl.listViewAvail.
			ctrl = new ctrlIconPicker ();
			this.MainControl = ctrl;

			FillAvailableIcons ();
		
			this.MenuItemApply = null;
			this.MenuItemCancel.Click +=new EventHandler(this.MenuItemCancelClick);
			this.MenuItemOK.Click +=new EventHandler(this.MenuItemOKClick);
		}

		void MenuItemOKClick(object sender, EventArgs e)
		{
			CloseFormAndReturnIconList(enumFunctionCompletionStatus.Successful);
		}

		void MenuItemCancelClick(object sender, EventArgs e)
		{
			CloseFormAndReturnIconList(enumFunctionCompletionStatus.Canceled);		
		}

		/// <summary>
		/// The arguments are ignored, so every launch starts the same way.
		/// </summary>
		public override void startFunction (FunctionArguments args)
		{
			this.startFunction ();
		}

		public override System.Drawing.Size MaximumSize
		{
			get { return base.MaximumSize; }
		}

		public IconPickerUIP ()
		{
			this.FunctionID = "M4040A";
			this.FunctionName = "Pick Icons";

			this.setModalLevel (enumWindowModal.None);
		}

		internal void CloseFormAndReturnIconList (enumFunctionCompletionStatus status)
		{
			// Statuses other than Canceled and Successful raise no completion event.
			if (status == enumFunctionCompletionStatus.Canceled)
			{
				FunctionCompleteEventArgs ev = new FunctionCompleteEventArgs ();
				ev.CompletionStatus = status;

				// Raise the completion event
				this.OnFunctionCompletion (this, ev);
			}
			else if (status == enumFunctionCompletionStatus.Successful)
			{
				FunctionCompleteEventArgs ev = new FunctionCompleteEventArgs ();
				ev.CompletionStatus = status;
				ev.ReturnValues["Icons"] = GetSelectedList ();

				// Raise the completion event
				this.OnFunctionCompletion (this, ev);
			}
		}

		private void FillAvailableIcons()
		{
			Keyword cfg = DataManagerFactory.KeywordDataManager.GetKeyword ("GlobalSettings");
			string Icons = string.Empty;
			if (cfg != null)
			{
				Icons = cfg.GetItemValue ("BMEIcons");
			}

			// A missing keyword leaves Icons empty, which splits into one blank entry that is
			// skipped. For example " a, ,b " gives the items "a" and "b".
			string[] items = Icons.Split(',');

			foreach (string item in items)
			{
				if (item.Trim () != string.Empty)
					this.ctrl.listViewAvail.Items.Add (new ListViewItem (item.Trim ()));
			}
		}

		internal string GetSelectedList ()
		{
			string result = string.Empty;

			foreach (ListViewItem item in this.ctrl.listViewSelected.Items)
			{
				result += item.Text + ",";
			}

			// For the items "a" and "b" the loop builds "a,b," and the trim leaves "a,b". An empty
			// selected list returns "".
			return result.TrimEnd(',');
		}
	}
}
