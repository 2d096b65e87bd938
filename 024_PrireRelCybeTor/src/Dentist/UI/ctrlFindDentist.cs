/*
 * A user control holding a three-column dentist list, plus a tool-context function that shows the
 * control, fills it with the data manager's dentist list and reports the user's choice.
 * startFunction builds the control, binds the list, and sends list item activation and the OK menu
 * item to a successful completion, and the Cancel item to a canceled one. ReturnResults reads the
 * selection back from the control stored in MainControl, so it only works after startFunction has
 * run.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Dentist.UI
{

	#region Control object

	public class ctrlFindDentist : System.Windows.Forms.UserControl
	{
		public PrireRel.Controls.ListView cleverListViewDentists;
		private System.Windows.Forms.ColumnHeader Navn;
		private System.Windows.Forms.ColumnHeader Initialer;
		private System.Windows.Forms.ColumnHeader AutorisationsID;
		private System.ComponentModel.Container components = null;

		public ctrlFindDentist()
		{
			InitializeComponent();
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.cleverListViewDentists = new PrireRel.Controls.ListView();
            this.Navn = new System.Windows.Forms.ColumnHeader();
            this.Initialer = new System.Windows.Forms.ColumnHeader();
            this.AutorisationsID = new System.Windows.Forms.ColumnHeader();
            this.SuspendLayout();
            // 
            // cleverListViewDentists
            // 
            this.cleverListViewDentists.AllowColumnToggling = true;
            this.cleverListViewDentists.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cleverListViewDentists.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.Navn,
            this.Initialer,
            this.AutorisationsID});
            this.cleverListViewDentists.ConfigName = "";
            this.cleverListViewDentists.DataList = null;
            this.cleverListViewDentists.Font = new System.Drawing.Font("Verdana", 8F);
            this.cleverListViewDentists.FullRowSelect = true;
            this.cleverListViewDentists.GridLines = true;
            this.cleverListViewDentists.ListViewFormat = null;
            this.cleverListViewDentists.Location = new System.Drawing.Point(8, 8);
            this.cleverListViewDentists.Name = "cleverListViewDentists";
            this.cleverListViewDentists.Size = new System.Drawing.Size(400, 328);
            this.cleverListViewDentists.StatusMessageHandler = null;
            this.cleverListViewDentists.TabIndex = 0;
            this.cleverListViewDentists.UseColoredList = false;
            this.cleverListViewDentists.View = System.Windows.Forms.View.Details;
            // 
            // Navn
            // 
            this.Navn.Text = "Navn";
            this.Navn.Width = 206;
            // 
            // Initialer
            // 
            this.Initialer.Text = "Initialer";
            this.Initialer.Width = 77;
            // 
            // AutorisationsID
            // 
            this.AutorisationsID.Text = "AutorisationsID";
            this.AutorisationsID.Width = 108;
            // 
            // ctrlFindDentist
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.cleverListViewDentists);
            this.Name = "ctrlFindDentist";
            this.Size = new System.Drawing.Size(416, 352);
            this.ResumeLayout(false);
        }
        #endregion






	}

	#endregion

	#region UIP
	public class FindDentistUIP : ToolContextUIPBase
	{
		public FindDentistUIP()
		{
			this.FunctionID = "M42";
			this.FunctionName = "Find behandler";
		}

		#region IFunction Members

		public override void startFunction(FunctionArguments args)
		{
			base.startFunction (args);

			ctrlFindDentist ctrl = new ctrlFindDentist();
			// MainControl must hold this control, because ReturnResults casts it back to read the
			// selected dentists.
			this.MainControl = ctrl;

			DataList objs = DataManagerFactory.DentistDataManager.GetDataList();

			ctrl.cleverListViewDentists.Bind(objs, new FindDentistListViewFormat());

			// Activating a list item completes the function exactly as the OK menu item does.
			ctrl.cleverListViewDentists.ItemActivate += new EventHandler(myOkClick);
            
			this.MenuItemOK.Click += new EventHandler(myOkClick);
			this.MenuItemCancel.Click +=new EventHandler(myCancelClick);

		}

		private void myCancelClick(object sender, System.EventArgs e)
		{
			this.ReturnResults( enumFunctionCompletionStatus.Canceled);
		}

		private void myOkClick(object sender, System.EventArgs e)
		{
			this.ReturnResults( enumFunctionCompletionStatus.Successful);
		}

		/// <summary>
		/// The parameterless overload starts the function with null arguments.
		/// </summary>
		public override void startFunction()
		{
			this.startFunction(null);
		}

		#endregion
		private void ReturnResults(enumFunctionCompletionStatus status)
		{
			// Without a registered callback nothing is reported, so OK and Cancel have no effect
			// here.
			if(this.IsCallbackRequired)
			{
				FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
				args.CompletionStatus = status;
				ArrayList dentists = (MainControl as ctrlFindDentist).cleverListViewDentists.SelectedDataObjects;
				args.ReturnValues["dentistObjects"] = dentists;

				// dentistObject carries the first selected dentist, or null when nothing is
				// selected, so a caller that needs one choice need not inspect the list.
				if (dentists.Count>0)
				{
					args.ReturnValues["dentistObject"] = dentists[0];
				}
				else
				{
					args.ReturnValues["dentistObject"] = null;
				}
				this.OnFunctionCompletion(this, args);
			}

		}
	}

	#endregion
}
