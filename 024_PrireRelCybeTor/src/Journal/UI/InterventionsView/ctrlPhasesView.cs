/*
 * Hosts the interventions list: a user control whose context menu offers start offsets, schemas,
 * materials, status, priority and display options, and whose list view is built on demand by
 * createListView. The constructor builds the menu, then replaces each status label with a term
 * looked up by code; choosing a status raises SetStatusClicked carrying that code, not the label.
 * createListView must run before Compare or RebuildListViewItems, since it creates listViewPhases,
 * picks one of two column sets and installs this control as the sorter. RebuildListViewItems
 * re-adds the existing items in one of three ways, chosen by two menu check marks: flat, top-level
 * only, or children after their parents.
 */
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using NullableTypes;
using PrireRel.CybeTor;
using PrireRel.CybeTor.Journal;
using PrireRel.CybeTor.Journal.UI;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.Controls;
using GlacialComponents.Controls;

namespace PrireRel.CybeTor.Journal.UI.InterventionsView
{
	/// <summary>
	/// Implements IComparer so the same instance can be set as the list view's ListViewItemSorter
	/// in createListView.
	/// </summary>
	public class ctrlPhasesView : System.Windows.Forms.UserControl, System.Collections.IComparer
	{
		#region componentdesriber
		/// <summary>
		/// Null until createListView runs; Compare and RebuildListViewItems dereference it.
		/// </summary>
		internal PrireRel.Controls.ListView listViewPhases;
		internal System.Windows.Forms.ColumnHeader columnHeader1;
		internal System.Windows.Forms.ColumnHeader columnHeader2;
		internal System.Windows.Forms.ColumnHeader columnHeader3;
		internal System.Windows.Forms.ColumnHeader columnHeader4;
		internal System.Windows.Forms.ColumnHeader columnHeader5;
		internal System.Windows.Forms.ColumnHeader columnHeader6;
		internal System.Windows.Forms.ColumnHeader columnHeader7;
		internal System.Windows.Forms.ColumnHeader columnHeader8;
		internal System.Windows.Forms.ColumnHeader columnHeader9;
		internal System.Windows.Forms.ColumnHeader columnHeader10;
		internal System.Windows.Forms.ColumnHeader columnHeader11;
		internal System.Windows.Forms.ColumnHeader columnHeaderNote;
		internal System.Windows.Forms.ColumnHeader columnHeaderNoteSymbol;
		internal System.Windows.Forms.ColumnHeader columnHeaderLastModified;
		internal System.Windows.Forms.ColumnHeader columnHeader14;
		internal System.Windows.Forms.ColumnHeader columnHeader15;
		internal System.Windows.Forms.ColumnHeader columnHeaderLastModifiedBy;
		internal System.Windows.Forms.ColumnHeader columnHeaderApprovedDate;
		internal System.Windows.Forms.ColumnHeader columnHeaderCreatedDate;
		internal System.Windows.Forms.ColumnHeader columnHeaderCreatedBy;
		internal System.Windows.Forms.ColumnHeader columnHeaderTitle;
		internal System.Windows.Forms.ColumnHeader columnHeaderFullName;
		internal System.Windows.Forms.ColumnHeader columnHeaderConsent;
		#endregion
		/// <summary>
		/// Built in InitializeComponent and attached to the list view by createListView; its 21
		/// top-level entries take their positions from Index values 0 to 20.
		/// </summary>
		internal System.Windows.Forms.ContextMenu contextMenuSolution;
		private System.Windows.Forms.MenuItem menuItem31;
		private System.Windows.Forms.MenuItem menuItem34;
		private System.Windows.Forms.MenuItem menuItem35;
		private System.Windows.Forms.MenuItem menuItem36;
		private System.Windows.Forms.MenuItem menuItem37;
		private System.Windows.Forms.MenuItem menuItem38;
		private System.Windows.Forms.MenuItem menuItem39;
		private System.Windows.Forms.MenuItem menuItem40;
		private System.Windows.Forms.MenuItem menuItem49;
		private System.Windows.Forms.MenuItem menuItem50;
		private System.Windows.Forms.MenuItem menuItem62;
		private System.Windows.Forms.MenuItem menuItem19;
		internal System.Windows.Forms.MenuItem mnuExpectedStartTimeAndDuration;
		internal System.Windows.Forms.MenuItem mnuDepartments;
		internal System.Windows.Forms.MenuItem mnuOffsetExpectedStart;
		internal System.Windows.Forms.MenuItem mnuAddStepByStep;
		internal System.Windows.Forms.MenuItem mnuAddSchema;
		internal System.Windows.Forms.MenuItem mnuOpenSchema;
		internal System.Windows.Forms.MenuItem mnuAddMaterials;
		internal System.Windows.Forms.MenuItem mnuSetStatus;
		internal System.Windows.Forms.MenuItem mnuViewDetails;
		private System.Windows.Forms.MenuItem mnuStatus_Suggested;
		private System.Windows.Forms.MenuItem mnuStatus_inprogress;
		private System.Windows.Forms.MenuItem mnuStatus_terminated;
		private System.Windows.Forms.MenuItem mnuStatus_paused;
		private System.Windows.Forms.MenuItem mnuStatus_cancelled;
		private System.Windows.Forms.MenuItem mnuStatus_completed;
		internal System.Windows.Forms.MenuItem mnuOffsetExpectedStartBy6months;
		internal System.Windows.Forms.MenuItem mnuOffsetExpectedStartBy1months;
		internal System.Windows.Forms.MenuItem mnuOffsetExpectedStartBy1week;
		private System.Windows.Forms.MenuItem menuItem1;
		/// <summary>
		/// Unchecked after InitializeComponent; RebuildListViewItems reads its Checked state to
		/// decide whether child interventions are shown.
		/// </summary>
		internal System.Windows.Forms.MenuItem mnuShowSteps;
		internal System.Windows.Forms.MenuItem mnuOffsetExpectedStartBy3months;
		internal System.Windows.Forms.MenuItem mnuOffsetExpectedStartBy9months;
		internal System.Windows.Forms.MenuItem mnuOffsetExpectedStartBy12months;
		internal System.Windows.Forms.MenuItem printList;
		private System.Windows.Forms.MenuItem menuItem2;
		private System.Windows.Forms.MenuItem menuItem3;
		private System.Windows.Forms.MenuItem menuItem13;
		internal System.Windows.Forms.MenuItem mnuPriority1;
		internal System.Windows.Forms.MenuItem mnuPriority2;
		internal System.Windows.Forms.MenuItem mnuPriority3;
		internal System.Windows.Forms.MenuItem mnuPriority4;
		internal System.Windows.Forms.MenuItem mnuPriority5;
		internal System.Windows.Forms.MenuItem mnuPriority6;
		internal System.Windows.Forms.MenuItem mnuPriority7;
		internal System.Windows.Forms.MenuItem mnuPriority8;
		internal System.Windows.Forms.MenuItem mnuPriority9;
		/// <summary>
		/// Checked and disabled in InitializeComponent, so nothing in this class lets the user turn
		/// it off; RebuildListViewItems reads it to choose between flat order and
		/// parent-then-children order.
		/// </summary>
		internal System.Windows.Forms.MenuItem mnuThreadedMode;
		private System.Windows.Forms.MenuItem mnuStatus_started;
		private System.Windows.Forms.MenuItem mnuStatus_regretted;
		private System.Windows.Forms.MenuItem mnuStatus_rejected;
		private System.Windows.Forms.MenuItem mnuStatus_confirmed;
		internal System.Windows.Forms.MenuItem mnuEvalution;
		internal System.Windows.Forms.MenuItem menuAddGeneralNote;
		/// <summary>
		/// Not assigned by InitializeComponent, which is why Dispose checks it for null.
		/// </summary>
		private System.ComponentModel.Container components;

		/// <summary>
		/// InitializeComponent must run first: it creates the status items with fixed Danish texts,
		/// which the lines below then overwrite with looked-up terms.
		/// </summary>
		public ctrlPhasesView()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// Each item gets the term for the same code its Click handler passes to
			// RaiseSetStatus, so label and raised code stay paired; for example, mnuStatus_paused
			// shows the term for TMTABB06 and raises TMTABB06.
			mnuStatus_started.Text = getCorrectCode("TMTABB01");
			mnuStatus_cancelled.Text = getCorrectCode("TMTABB02");
			mnuStatus_Suggested.Text = getCorrectCode("TMTABB03");
			mnuStatus_regretted.Text = getCorrectCode("TMTABB04");
			mnuStatus_rejected.Text = getCorrectCode("TMTABB05");
			mnuStatus_paused.Text = getCorrectCode("TMTABB06");
			mnuStatus_confirmed.Text = getCorrectCode("TMTABB07");
			mnuStatus_terminated.Text = getCorrectCode("TMTABB08");
			mnuStatus_inprogress.Text = getCorrectCode("TMTABB09");
			mnuStatus_completed.Text = getCorrectCode("TMTABB10");
		}
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Managed components are released only on an explicit Dispose, not on a finalizer
			// pass.
			if( disposing )
			{
				if(components != null)
					components.Dispose();
			}
			base.Dispose( disposing );
		}
		/// <summary>
		/// Returns the display term for a symbol code from the journal entry data manager; because
		/// the constructor calls it ten times, that data manager must be reachable when the control
		/// is created.
		/// </summary>
		static string getCorrectCode(string s)
		{
			return DataManagerFactory.JournalEntryDataManager.GetSymbolTerm(s);
		}
		/// <summary>
		/// Builds the context menu tree. Index fixes each entry's position within its parent, and
		/// items whose Text is "-" render as separators. Click handlers are wired only for
		/// menuItem31 and the ten status items. The list view is not created here; that happens in
		/// createListView.
		/// </summary>
		private void InitializeComponent()
		{
			contextMenuSolution = new System.Windows.Forms.ContextMenu();
			this.menuItem31 = new System.Windows.Forms.MenuItem();
			this.mnuExpectedStartTimeAndDuration = new System.Windows.Forms.MenuItem();
			this.mnuDepartments = new System.Windows.Forms.MenuItem();
			this.menuItem34 = new System.Windows.Forms.MenuItem();
			this.menuItem35 = new System.Windows.Forms.MenuItem();
			this.menuItem36 = new System.Windows.Forms.MenuItem();
			this.menuItem37 = new System.Windows.Forms.MenuItem();
			this.menuItem38 = new System.Windows.Forms.MenuItem();
			this.menuItem39 = new System.Windows.Forms.MenuItem();
			this.menuItem40 = new System.Windows.Forms.MenuItem();
			this.mnuOffsetExpectedStart = new System.Windows.Forms.MenuItem();
			this.mnuOffsetExpectedStartBy1week = new System.Windows.Forms.MenuItem();
			this.mnuOffsetExpectedStartBy1months = new System.Windows.Forms.MenuItem();
			this.mnuOffsetExpectedStartBy3months = new System.Windows.Forms.MenuItem();
			this.mnuOffsetExpectedStartBy6months = new System.Windows.Forms.MenuItem();
			this.mnuOffsetExpectedStartBy9months = new System.Windows.Forms.MenuItem();
			this.mnuOffsetExpectedStartBy12months = new System.Windows.Forms.MenuItem();
			this.mnuAddStepByStep = new System.Windows.Forms.MenuItem();
			this.menuItem49 = new System.Windows.Forms.MenuItem();
			this.mnuAddSchema = new System.Windows.Forms.MenuItem();
			this.mnuOpenSchema = new System.Windows.Forms.MenuItem();
			this.menuItem50 = new System.Windows.Forms.MenuItem();
			this.mnuAddMaterials = new System.Windows.Forms.MenuItem();
			this.menuItem62 = new System.Windows.Forms.MenuItem();
			this.mnuSetStatus = new System.Windows.Forms.MenuItem();
			this.mnuStatus_started = new System.Windows.Forms.MenuItem();
			this.mnuStatus_cancelled = new System.Windows.Forms.MenuItem();
			this.mnuStatus_Suggested = new System.Windows.Forms.MenuItem();
			this.mnuStatus_regretted = new System.Windows.Forms.MenuItem();
			this.mnuStatus_rejected = new System.Windows.Forms.MenuItem();
			this.mnuStatus_paused = new System.Windows.Forms.MenuItem();
			this.mnuStatus_confirmed = new System.Windows.Forms.MenuItem();
			this.mnuStatus_terminated = new System.Windows.Forms.MenuItem();
			this.mnuStatus_inprogress = new System.Windows.Forms.MenuItem();
			this.mnuStatus_completed = new System.Windows.Forms.MenuItem();
			this.menuItem19 = new System.Windows.Forms.MenuItem();
			this.mnuShowSteps = new System.Windows.Forms.MenuItem();
			this.mnuThreadedMode = new System.Windows.Forms.MenuItem();
			this.menuItem1 = new System.Windows.Forms.MenuItem();
			this.mnuViewDetails = new System.Windows.Forms.MenuItem();
			this.menuAddGeneralNote = new System.Windows.Forms.MenuItem();
			this.menuItem2 = new System.Windows.Forms.MenuItem();
			this.printList = new System.Windows.Forms.MenuItem();
			this.menuItem13 = new System.Windows.Forms.MenuItem();
			this.menuItem3 = new System.Windows.Forms.MenuItem();
			this.mnuPriority1 = new System.Windows.Forms.MenuItem();
			this.mnuPriority2 = new System.Windows.Forms.MenuItem();
			this.mnuPriority3 = new System.Windows.Forms.MenuItem();
			this.mnuPriority4 = new System.Windows.Forms.MenuItem();
			this.mnuPriority5 = new System.Windows.Forms.MenuItem();
			this.mnuPriority6 = new System.Windows.Forms.MenuItem();
			this.mnuPriority7 = new System.Windows.Forms.MenuItem();
			this.mnuPriority8 = new System.Windows.Forms.MenuItem();
			this.mnuPriority9 = new System.Windows.Forms.MenuItem();
			this.mnuEvalution = new System.Windows.Forms.MenuItem();
			this.SuspendLayout();
			// 
			// contextMenuSolution
			// 
			this.contextMenuSolution.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																								 this.menuItem31,
																								 this.mnuOffsetExpectedStart,
																								 this.mnuAddStepByStep,
																								 this.menuItem49,
																								 this.mnuAddSchema,
																								 this.mnuOpenSchema,
																								 this.menuItem50,
																								 this.mnuAddMaterials,
																								 this.menuItem62,
																								 this.mnuSetStatus,
																								 this.menuItem19,
																								 this.mnuShowSteps,
																								 this.mnuThreadedMode,
																								 this.menuItem1,
																								 this.mnuViewDetails,
																								 this.menuAddGeneralNote,
																								 this.menuItem2,
																								 this.printList,
																								 this.menuItem13,
																								 this.menuItem3,
																								 this.mnuEvalution});
			// 
			// menuItem31
			// 
			this.menuItem31.Index = 0;
			this.menuItem31.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					   this.mnuExpectedStartTimeAndDuration,
																					   this.mnuDepartments});
			this.menuItem31.Text = "Skift";
			this.menuItem31.Click += new System.EventHandler(this.menuItem31_Click);
			// 
			// mnuExpectedStartTimeAndDuration
			// 
			this.mnuExpectedStartTimeAndDuration.Index = 0;
			this.mnuExpectedStartTimeAndDuration.Text = "Sæt forventet start og varighed";
			// 
			// mnuDepartments
			// 
			this.mnuDepartments.Index = 1;
			this.mnuDepartments.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																							this.menuItem34,
																							this.menuItem35,
																							this.menuItem36,
																							this.menuItem37,
																							this.menuItem38,
																							this.menuItem39,
																							this.menuItem40});
			this.mnuDepartments.Text = "Skift udførende afdeling";
			// 
			// menuItem34
			// 
			this.menuItem34.Index = 0;
			this.menuItem34.Text = "PA";
			// 
			// menuItem35
			// 
			this.menuItem35.Index = 1;
			this.menuItem35.Text = "TA";
			// 
			// menuItem36
			// 
			this.menuItem36.Index = 2;
			this.menuItem36.Text = "KIR";
			// 
			// menuItem37
			// 
			this.menuItem37.Index = 3;
			this.menuItem37.Text = "Orto";
			// 
			// menuItem38
			// 
			this.menuItem38.Index = 4;
			this.menuItem38.Text = "GUBA";
			// 
			// menuItem39
			// 
			this.menuItem39.Index = 5;
			this.menuItem39.Text = "BAKA";
			// 
			// menuItem40
			// 
			this.menuItem40.Index = 6;
			this.menuItem40.Text = "VaBo";
			// 
			// mnuOffsetExpectedStart
			// 
			this.mnuOffsetExpectedStart.Index = 1;
			this.mnuOffsetExpectedStart.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																									this.mnuOffsetExpectedStartBy1week,
																									this.mnuOffsetExpectedStartBy1months,
																									this.mnuOffsetExpectedStartBy3months,
																									this.mnuOffsetExpectedStartBy6months,
																									this.mnuOffsetExpectedStartBy9months,
																									this.mnuOffsetExpectedStartBy12months});
			this.mnuOffsetExpectedStart.Text = "Udskyd I ";
			// 
			// mnuOffsetExpectedStartBy1week
			// 
			this.mnuOffsetExpectedStartBy1week.Index = 0;
			this.mnuOffsetExpectedStartBy1week.Text = "1 uge";
			// 
			// mnuOffsetExpectedStartBy1months
			// 
			this.mnuOffsetExpectedStartBy1months.Index = 1;
			this.mnuOffsetExpectedStartBy1months.Text = "1 måned";
			// 
			// mnuOffsetExpectedStartBy3months
			// 
			this.mnuOffsetExpectedStartBy3months.Index = 2;
			this.mnuOffsetExpectedStartBy3months.Text = "3 måneder";
			// 
			// mnuOffsetExpectedStartBy6months
			// 
			this.mnuOffsetExpectedStartBy6months.Index = 3;
			this.mnuOffsetExpectedStartBy6months.Text = "6 måneder";
			// 
			// mnuOffsetExpectedStartBy9months
			// 
			this.mnuOffsetExpectedStartBy9months.Index = 4;
			this.mnuOffsetExpectedStartBy9months.Text = "9 måneder";
			// 
			// mnuOffsetExpectedStartBy12months
			// 
			this.mnuOffsetExpectedStartBy12months.Index = 5;
			this.mnuOffsetExpectedStartBy12months.Text = "12 måneder";
			// 
			// mnuAddStepByStep
			// 
			this.mnuAddStepByStep.Index = 2;
			this.mnuAddStepByStep.Text = "Tilføj trin-for-trin plan  (Enter)";
			// 
			// menuItem49
			// 
			this.menuItem49.Index = 3;
			this.menuItem49.Text = "-";
			// 
			// mnuAddSchema
			// 
			this.mnuAddSchema.Index = 4;
			this.mnuAddSchema.Text = "Tilføj skema";
			// 
			// mnuOpenSchema
			// 
			this.mnuOpenSchema.Index = 5;
			this.mnuOpenSchema.Text = "Vis skemaer (Ctrl+Enter)";
			// 
			// menuItem50
			// 
			this.menuItem50.Index = 6;
			this.menuItem50.Text = "-";
			// 
			// mnuAddMaterials
			// 
			this.mnuAddMaterials.Index = 7;
			this.mnuAddMaterials.Text = "Tilføj/Slet materiale";
			// 
			// menuItem62
			// 
			this.menuItem62.Index = 8;
			this.menuItem62.Text = "-";
			// 
			// mnuSetStatus
			// 
			this.mnuSetStatus.Index = 9;
			this.mnuSetStatus.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						  this.mnuStatus_started,
																						  this.mnuStatus_cancelled,
																						  this.mnuStatus_Suggested,
																						  this.mnuStatus_regretted,
																						  this.mnuStatus_rejected,
																						  this.mnuStatus_paused,
																						  this.mnuStatus_confirmed,
																						  this.mnuStatus_terminated,
																						  this.mnuStatus_inprogress,
																						  this.mnuStatus_completed});
			this.mnuSetStatus.Text = "Sæt status";
			// 
			// mnuStatus_started
			// 
			this.mnuStatus_started.Index = 0;
			this.mnuStatus_started.Text = "Intenderet";
			this.mnuStatus_started.Click += new System.EventHandler(this.mnuStatus_started_Click);
			// 
			// mnuStatus_cancelled
			// 
			this.mnuStatus_cancelled.Index = 1;
			this.mnuStatus_cancelled.Text = "Annulleret";
			this.mnuStatus_cancelled.Click += new System.EventHandler(this.mnuStatus_cancelled_Click);
			// 
			// mnuStatus_Suggested
			// 
			this.mnuStatus_Suggested.Index = 2;
			this.mnuStatus_Suggested.Text = "Foreslået";
			this.mnuStatus_Suggested.Click += new System.EventHandler(this.mnuStatus_Suggested_Click);
			// 
			// mnuStatus_regretted
			// 
			this.mnuStatus_regretted.Index = 3;
			this.mnuStatus_regretted.Text = "Fortrudt";
			this.mnuStatus_regretted.Click += new System.EventHandler(this.mnuStatus_regretted_Click);
			// 
			// mnuStatus_rejected
			// 
			this.mnuStatus_rejected.Index = 4;
			this.mnuStatus_rejected.Text = "Afvist";
			this.mnuStatus_rejected.Click += new System.EventHandler(this.mnuStatus_rejected_Click);
			// 
			// mnuStatus_paused
			// 
			this.mnuStatus_paused.Index = 5;
			this.mnuStatus_paused.Text = "Pause";
			this.mnuStatus_paused.Click += new System.EventHandler(this.mnuStatus_paused_Click);
			// 
			// mnuStatus_confirmed
			// 
			this.mnuStatus_confirmed.Index = 6;
			this.mnuStatus_confirmed.Text = "Bekræftet";
			this.mnuStatus_confirmed.Click += new System.EventHandler(this.mnuStatus_confirmed_Click);
			// 
			// mnuStatus_terminated
			// 
			this.mnuStatus_terminated.Index = 7;
			this.mnuStatus_terminated.Text = "Afbrudt";
			this.mnuStatus_terminated.Click += new System.EventHandler(this.mnuStatus_terminated_Click);
			// 
			// mnuStatus_inprogress
			// 
			this.mnuStatus_inprogress.Index = 8;
			this.mnuStatus_inprogress.Text = "Igang";
			this.mnuStatus_inprogress.Click += new System.EventHandler(this.mnuStatus_inprogress_Click);
			// 
			// mnuStatus_completed
			// 
			this.mnuStatus_completed.Index = 9;
			this.mnuStatus_completed.Text = "Gennemført";
			this.mnuStatus_completed.Click += new System.EventHandler(this.mnuStatus_completed_Click);
			// 
			// menuItem19
			// 
			this.menuItem19.Index = 10;
			this.menuItem19.Text = "-";
			// 
			// mnuShowSteps
			// 
			this.mnuShowSteps.Index = 11;
			this.mnuShowSteps.Text = "Vis trin";
			// 
			// mnuThreadedMode
			// 
			this.mnuThreadedMode.Checked = true;
			this.mnuThreadedMode.Enabled = false;
			this.mnuThreadedMode.Index = 12;
			this.mnuThreadedMode.Text = "Vis indrykket";
			// 
			// menuItem1
			// 
			this.menuItem1.Index = 13;
			this.menuItem1.Text = "-";
			// 
			// mnuViewDetails
			// 
			this.mnuViewDetails.Index = 14;
			this.mnuViewDetails.Text = "Se detaljer (Alt+Enter)";
			// 
			// menuAddGeneralNote
			// 
			this.menuAddGeneralNote.Index = 15;
			this.menuAddGeneralNote.Text = "Tilføj notat";
			// 
			// menuItem2
			// 
			this.menuItem2.Index = 16;
			this.menuItem2.Text = "-";
			// 
			// printList
			// 
			this.printList.Index = 17;
			this.printList.Text = "Udskriv";
			// 
			// menuItem13
			// 
			this.menuItem13.Index = 18;
			this.menuItem13.Text = "-";
			// 
			// menuItem3
			// 
			this.menuItem3.Index = 19;
			this.menuItem3.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					  this.mnuPriority1,
																					  this.mnuPriority2,
																					  this.mnuPriority3,
																					  this.mnuPriority4,
																					  this.mnuPriority5,
																					  this.mnuPriority6,
																					  this.mnuPriority7,
																					  this.mnuPriority8,
																					  this.mnuPriority9});
			this.menuItem3.Text = "Sæt prioritet";
			// 
			// mnuPriority1
			// 
			this.mnuPriority1.Index = 0;
			this.mnuPriority1.Text = "1";
			// 
			// mnuPriority2
			// 
			this.mnuPriority2.Index = 1;
			this.mnuPriority2.Text = "2";
			// 
			// mnuPriority3
			// 
			this.mnuPriority3.Index = 2;
			this.mnuPriority3.Text = "3";
			// 
			// mnuPriority4
			// 
			this.mnuPriority4.Index = 3;
			this.mnuPriority4.Text = "4";
			// 
			// mnuPriority5
			// 
			this.mnuPriority5.Index = 4;
			this.mnuPriority5.Text = "5";
			// 
			// mnuPriority6
			// 
			this.mnuPriority6.Index = 5;
			this.mnuPriority6.Text = "6";
			// 
			// mnuPriority7
			// 
			this.mnuPriority7.Index = 6;
			this.mnuPriority7.Text = "7";
			// 
			// mnuPriority8
			// 
			this.mnuPriority8.Index = 7;
			this.mnuPriority8.Text = "8";
			// 
			// mnuPriority9
			// 
			this.mnuPriority9.Index = 8;
			this.mnuPriority9.Text = "9";
			// 
			// mnuEvalution
			// 
			this.mnuEvalution.Index = 20;
			this.mnuEvalution.Text = "Evaluering";
			// 
			// ctrlPhasesView
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.Name = "ctrlPhasesView";
			this.Size = new System.Drawing.Size(948, 452);
			this.ResumeLayout(false);

		}

		#region commands
		/// <summary>
		/// Click handler for the top-level entry that holds the start-and-duration and department
		/// submenu; its body is empty.
		/// </summary>
		private void menuItem31_Click(object sender, System.EventArgs e)
		{
		
		}
		#endregion commands

		#region events
		/// <summary>
		/// Event data for SetStatusClicked; NewStatus carries the status code, such as TMTABB01,
		/// not the translated menu text.
		/// </summary>
		public class StatusChangedClickedEventArgs : System.EventArgs
		{
			/// <summary>
			/// Stays null until RaiseSetStatus assigns it.
			/// </summary>
			private string _newStatus = null;

			public string NewStatus {get{return _newStatus;} set {_newStatus = value;}}

			public StatusChangedClickedEventArgs() : base()
			{
			}
		}

		public delegate void StatusChangedClickedEventHandler(object sender, StatusChangedClickedEventArgs e);

		/// <summary>
		/// Raised once per click on any of the ten status menu items; subscribers receive this
		/// control as sender.
		/// </summary>
		public event StatusChangedClickedEventHandler SetStatusClicked;

		/// <summary>
		/// Builds the event args only when there is a subscriber; without one the click has no
		/// effect, and the null check keeps the invocation from throwing.
		/// </summary>
		private void RaiseSetStatus(string newstatus)
		{
			if (SetStatusClicked != null) {
				StatusChangedClickedEventArgs args = 
					new StatusChangedClickedEventArgs();

				args.NewStatus = newstatus;

				this.SetStatusClicked(this, args);
			}
		}
		#endregion events


		/// <summary>
		/// Each status handler below passes a fixed code, the same one the constructor used to
		/// fetch that item's label.
		/// </summary>
		private void mnuStatus_started_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB01");
		}
		private void mnuStatus_cancelled_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB02");
		}
		private void mnuStatus_Suggested_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB03");
		}
		private void mnuStatus_regretted_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB04");
		}
		private void mnuStatus_rejected_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB05");
		}
		private void mnuStatus_paused_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB06");
		}
		private void mnuStatus_confirmed_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB07");
		}
		private void mnuStatus_terminated_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB08");
		}
		private void mnuStatus_inprogress_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB09");
		}
		private void mnuStatus_completed_Click(object sender, System.EventArgs e)
		{
			RaiseSetStatus("TMTABB10");
		}


		/// <summary>
		/// Creates a new list view and 23 column headers on each call and adds the list view to
		/// Controls. With bShowAll true, 22 headers are added and the P column is left out; with
		/// false, 19 are added, leaving out Start, Varighed, Udført/Dele and Afdeling. Headers left
		/// out are still configured but never shown.
		/// </summary>
		public void createListView(bool bShowAll)
		{
			// Layout stays suspended for the whole build and is resumed at the end, after the list
			// view has been added to Controls.
			this.SuspendLayout();
			this.listViewPhases = new PrireRel.Controls.ListView();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader6 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader7 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader8 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader9 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader10 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader11 = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderNote = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderNoteSymbol = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderLastModified = new System.Windows.Forms.ColumnHeader();
			this.columnHeader14 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader15 = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderLastModifiedBy = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderApprovedDate = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderCreatedDate = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderCreatedBy = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderTitle = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderFullName = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderConsent = new System.Windows.Forms.ColumnHeader();

			// Users may drag columns, so a column's on-screen position can differ from its order
			// in the arrays below.
			this.listViewPhases.AllowColumnReorder = true;

			if (bShowAll)
			{
				this.listViewPhases.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderLastModified,
            this.columnHeader6,
            this.columnHeader7,
            this.columnHeader2,
            this.columnHeader1,
            this.columnHeader9,
            this.columnHeaderNote,
            this.columnHeaderNoteSymbol,
            this.columnHeader3,
            this.columnHeader4,
            this.columnHeader10,
            this.columnHeaderConsent,
            this.columnHeader11,
            this.columnHeaderFullName,
            this.columnHeaderTitle,
            this.columnHeader15,
            this.columnHeader5,
            this.columnHeaderCreatedDate,
            this.columnHeaderCreatedBy,
            this.columnHeaderLastModifiedBy,
            this.columnHeaderApprovedDate,
            this.columnHeader8});
			}
			else
			{
				this.listViewPhases.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
							  this.columnHeaderCreatedDate,
							  this.columnHeader14,
							  this.columnHeader6,
							  this.columnHeader7,
							  this.columnHeader2,
							  this.columnHeader1,
							  this.columnHeader9,
							  this.columnHeaderNote,
							  this.columnHeaderNoteSymbol,
							  this.columnHeaderConsent,
							  this.columnHeader11,
							  this.columnHeaderFullName,
							  this.columnHeaderTitle,
							  this.columnHeader15,
							  this.columnHeaderCreatedBy,
							  this.columnHeaderLastModified,
							  this.columnHeaderLastModifiedBy,
							  this.columnHeaderApprovedDate,
							  this.columnHeader8});
			}

			// Each column set uses its own configuration name, which must be set before
			// LoadColumnConfig is called below.
			this.listViewPhases.ConfigName = bShowAll ? "M51_B_Full" : "M51_B_Half";

			this.listViewPhases.ContextMenu = this.contextMenuSolution;
			this.listViewPhases.Dock = System.Windows.Forms.DockStyle.Fill;
			this.listViewPhases.AllowColumnToggling = true;
			this.listViewPhases.Font = new System.Drawing.Font("Verdana", 8F);
			this.listViewPhases.FullRowSelect = true;
			this.listViewPhases.GridLines = true;
			this.listViewPhases.HideSelection = false;
			this.listViewPhases.Location = new System.Drawing.Point(0, 0);
			this.listViewPhases.Name = "listViewPhases";
			this.listViewPhases.Size = new System.Drawing.Size(948, 452);
			this.listViewPhases.TabIndex = 0;
			this.listViewPhases.View = System.Windows.Forms.View.Details;
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "Behandling";
			// Headers without an explicit Width keep the ColumnHeader default width.
			this.columnHeader1.Width = 200;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "Sted";
			this.columnHeader2.Width = 30;
			// 
			// columnHeader3
			// 
			this.columnHeader3.Text = "Start";
			this.columnHeader3.Width = 100;
			// 
			// columnHeader4
			// 
			this.columnHeader4.Text = "Varighed";
			// 
			// columnHeader5
			// 
			this.columnHeader5.Text = "Afdeling";
			// 
			// columnHeader6
			// 
			this.columnHeader6.Text = "Status";
			// 
			// columnHeader14
			// 
			this.columnHeader14.Text = "P";
			// 
			// columnHeader7
			// 
			this.columnHeader7.Text = "Årsag/Diagnose";
			// 
			// columnHeader8
			// 
			this.columnHeader8.Text = "Skemaer";
			// 
			// columnHeader9
			// 
			this.columnHeader9.Text = "Materiale";
			// 
			// columnHeader10
			// 
			this.columnHeader10.Text = "Udført/Dele";
			// 
			// columnHeader11
			// 
			this.columnHeader11.Text = Statics.DecidedByTitleAbbreviation;
			// 
			// columnHeaderNote
			// 
			this.columnHeaderNote.Text = "Aktuel note";
			this.columnHeaderNote.Width = 100;
			// 
			// columnHeaderNoteSymbol
			// 
			this.columnHeaderNoteSymbol.Text = "Nt.";
			this.columnHeaderNoteSymbol.Width = 20;
			// 
			// columnHeaderLastModified
			// 
			this.columnHeaderLastModified.Text = "Rettet";
			this.columnHeaderLastModified.Width = 100;
			// 
			// columnHeader15
			// 
			this.columnHeader15.Text = "Afdelingsjournal";
			// 
			// columnHeaderLastModifiedBy
			// 
			this.columnHeaderLastModifiedBy.Text = "Rettet af";
			this.columnHeaderLastModifiedBy.Width = 100;
			// 
			// columnHeaderApprovedDate
			// 
			this.columnHeaderApprovedDate.Text = "Godkendt dato";
			this.columnHeaderApprovedDate.Width = 100;
			// 
			// columnHeaderCreatedDate
			// 
			this.columnHeaderCreatedDate.Text = "Oprettet";
			this.columnHeaderCreatedDate.Width = 100;
			// 
			// columnHeaderCreatedBy
			// 
			this.columnHeaderCreatedBy.Text = "Oprettet af";
			this.columnHeaderCreatedBy.Width = 100;
			// 
			// columnHeaderTitle
			// 
			this.columnHeaderTitle.Text = "Stillingsbetegnelse";
			this.columnHeaderTitle.Width = 100;
			// 
			// columnHeaderFullName
			// 
			this.columnHeaderFullName.Text = "Navn";
			this.columnHeaderFullName.Width = 100;
			// 
			// columnHeaderConsent
			// 
			this.columnHeaderConsent.Text = "Samtykke";
			this.columnHeaderConsent.Width = 100;
			// Added only after all its properties are set.
			this.Controls.Add(this.listViewPhases);
			// Sorting is set before the sorter is installed because Compare reads it; Descending
			// gives multiplier -1. Assigning ListViewItemSorter makes the WinForms list view sort
			// with this control's Compare.
			listViewPhases.Sorting = SortOrder.Descending;
			listViewPhases.ListViewItemSorter = this;

			// Loads saved column settings for the ConfigName chosen above; it must run after the
			// columns exist.
			listViewPhases.LoadColumnConfig();

			// Looked up after LoadColumnConfig. With the arrays above, Columns.IndexOf gives 17
			// for the full set and 0 for the half set.
			if (listViewPhases.Columns.Contains(columnHeaderCreatedDate))
			{
				listViewPhases.DefaultSortedColumnIndex = listViewPhases.Columns.IndexOf(columnHeaderCreatedDate);
			}

			this.ResumeLayout(false);
		}
		#region IComparer Members

		/// <summary>
		/// Every item in the list must be an InterventionListViewItem, or the casts throw
		/// InvalidCastException. The item does the comparison, keyed by the sorted column's header
		/// text, and the sign is flipped unless Sorting is Ascending. Example: if CompareTo returns
		/// -1 under Descending, the result is 1 and item2 sorts first; SortOrder.None also flips.
		/// </summary>
		public int Compare(object x, object y)
		{
			InterventionListViewItem item1 = (InterventionListViewItem)x;
			InterventionListViewItem item2 = (InterventionListViewItem)y;

			// The header text, not the column index, is the sort key, so renaming a header changes
			// what CompareTo receives.
			string sortedColHeader = listViewPhases.SortedColumnHeader.Text;

			int multiplier = listViewPhases.Sorting == SortOrder.Ascending ? 1 : -1;

			return item1.CompareTo(sortedColHeader, item2) * multiplier;
		}
		#endregion

		/// <summary>
		/// Refreshes every item, clears the list and re-adds the items in an order chosen by
		/// mnuShowSteps and mnuThreadedMode. Example with items [A, B whose parent is A, C]: steps
		/// on and threaded off gives A, B, C in their previous order; steps off gives A, C; steps
		/// on and threaded on gives A, then B as A's child, then C.
		/// </summary>
		internal void RebuildListViewItems()
		{
			System.Windows.Forms.ListView lista = this.listViewPhases;
			ArrayList ar = new ArrayList();

			// Items are copied into ar first, because Items.Clear below would otherwise lose them.
			for (int i = 0; i < lista.Items.Count; i++)
			{
				InterventionListViewItem ii = (InterventionListViewItem)lista.Items[i];
				// Each item is refreshed while it is still in the list, using the current threaded
				// flag.
				ii.refresh(this.listViewPhases, mnuThreadedMode.Checked);
				ar.Add(ii);
			}

			// BeginUpdate and EndUpdate bracket the clear and re-add so the list is redrawn once.
			lista.BeginUpdate();
			lista.Items.Clear();

			bool threaded = this.mnuThreadedMode.Checked;
			bool showsteps = this.mnuShowSteps.Checked;

			foreach (InterventionListViewItem i in ar)
			{
				// Flat mode: every item goes back in its previous order, children included.
				if (showsteps && !threaded)
				{
					lista.Items.Add(i);
				}
				else
				{
					// Otherwise only items with no ParentIntervention are added here; when steps
					// are hidden, child items are left out of the list.
					if (i._ii.ParentIntervention == null)
					{
						lista.Items.Add(i);
					}

					// A scan of the whole collected list appends each item's direct children right
					// after that item's turn, so n items cost n×n checks. A child's own children
					// are added when the loop reaches that child.
					if (showsteps & threaded)
					{
						foreach (InterventionListViewItem j in ar)
						{
							// Children are matched by comparing ParentIntervention with the
							// current item's _ii using ==.
							if (j._ii.ParentIntervention == i._ii)
							{
								lista.Items.Add(j);
							}
						}
					}
				}
			}
			lista.EndUpdate();
		}
	}
}
