/*
 * Provides a WinForms control that lists diagnosis entries in a details-mode list view with a
 * right-click menu, a small dialog asking how to change unfinished treatments, and a row formatter
 * that fills each list-view item from a DiagnoseItem. DiagnosesControl's constructor builds only
 * the context menu; the list view and its columns exist only after createListView runs, which
 * picks a full or reduced column set and attaches that menu. DiagnosesListViewFormat.Populate
 * matches each column header's text against its string constants to choose the cell value, so
 * header texts set in createListView and those constants have to stay identical. StatusQueryForm
 * reports the user's choice solely through the DialogResult assigned to each button.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.UI.SchemaView;

namespace PrireRel.CybeTor.Journal.UI.DiagnosesView
{
    public class DiagnosesControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Resolves a symbol code to its display term through the journal entry data manager; the
        /// constructor uses it to replace the designer's fixed status submenu texts.
        /// </summary>
        private static string getCorrectCode(string s)
        {
            return DataManagerFactory.JournalEntryDataManager.GetSymbolTerm(s);
        }

        /// <summary>
        /// These column headers are created in createListView, not in InitializeComponent, so they
        /// stay null until that method has run.
        /// </summary>
        internal System.Windows.Forms.ColumnHeader columnHeader1;
        internal System.Windows.Forms.ColumnHeader columnHeader2;
        internal System.Windows.Forms.ColumnHeader columnHeader3;
        internal System.Windows.Forms.ColumnHeader columnHeader4;
        internal System.Windows.Forms.ColumnHeader columnHeader5;
        internal System.Windows.Forms.ColumnHeader columnHeader6;
        internal System.Windows.Forms.ColumnHeader columnHeaderLastModified;
        internal System.Windows.Forms.ColumnHeader columnHeaderLastModifiedBy;
        internal System.Windows.Forms.ColumnHeader columnHeaderApproved;
        internal System.Windows.Forms.ColumnHeader columnHeaderCreated;
        internal System.Windows.Forms.ColumnHeader columnHeaderCreatedBy;
        internal System.Windows.Forms.ColumnHeader columnHeaderFullName;
        internal System.Windows.Forms.ColumnHeader columnHeaderTitle;
        internal System.Windows.Forms.ColumnHeader columnHeaderMateriale;
        internal System.Windows.Forms.ColumnHeader columnHeaderConsent;

        /// <summary>
        /// Built in InitializeComponent and attached to the list view only when createListView
        /// runs.
        /// </summary>
        internal System.Windows.Forms.ContextMenu contextMenuProblem;
        private System.Windows.Forms.MenuItem menuItem66;
        internal System.Windows.Forms.MenuItem mnuSetStatus;
        private System.Windows.Forms.MenuItem menuItem68;
        internal System.Windows.Forms.MenuItem mnuGenerateEpicrise;
        private System.Windows.Forms.MenuItem menuItem7;
        internal System.Windows.Forms.MenuItem mnuViewDetails;
        internal System.Windows.Forms.MenuItem mnuSetStatusOpen;
        internal System.Windows.Forms.MenuItem mnuSetStatusCancelled;
        internal System.Windows.Forms.MenuItem mnuSetStatusStopped;
        internal System.Windows.Forms.MenuItem mnuSetStatusClosed;
        private System.Windows.Forms.MenuItem menuItem1;
        internal System.Windows.Forms.MenuItem mnuPrint;
        private System.Windows.Forms.ColumnHeader columnHeader8;
        private System.Windows.Forms.ColumnHeader columnHeaderNotesSymbol;
        private System.Windows.Forms.ColumnHeader columnHeaderPriority;
        private System.Windows.Forms.MenuItem menuItem2;
        private System.Windows.Forms.MenuItem menuItem3;
        internal System.Windows.Forms.MenuItem mnuPriority1;
        internal System.Windows.Forms.MenuItem mnuPriority2;
        internal System.Windows.Forms.MenuItem mnuPriority3;
        internal System.Windows.Forms.MenuItem mnuPriority4;
        internal System.Windows.Forms.MenuItem mnuPriority5;
        internal System.Windows.Forms.MenuItem mnuPriority6;
        internal System.Windows.Forms.MenuItem mnuPriority7;
        internal System.Windows.Forms.MenuItem mnuPriority8;
        internal System.Windows.Forms.MenuItem mnuPriority9;
        internal System.Windows.Forms.MenuItem mnuPriorityFullName;
        internal System.Windows.Forms.MenuItem mnuPriorityTitle;
        private System.Windows.Forms.ColumnHeader columnHeader9;
        /// <summary>
        /// Null until createListView is called; anything touching it earlier gets a
        /// NullReferenceException.
        /// </summary>
        internal PrireRel.Controls.ListView listViewTasks;
        internal System.Windows.Forms.MenuItem mnuAddPhases;
        internal System.Windows.Forms.MenuItem menuItem4;
        internal System.Windows.Forms.MenuItem menuAddGeneralNote;
        internal System.Windows.Forms.MenuItem mnuEvalution;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public DiagnosesControl()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            // Status menu item texts are culture-dependent.
            mnuSetStatusOpen.Text = getCorrectCode("TMTABA01");
            // Each status item gets its own code, and the stopped and closed items use codes 05
            // and 04 respectively, so the pairing follows the menu item and not the numeric
            // sequence.
            mnuSetStatusCancelled.Text = getCorrectCode("TMTABA02");
            mnuSetStatusStopped.Text = getCorrectCode("TMTABA05");
            mnuSetStatusClosed.Text = getCorrectCode("TMTABA04");
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components is never assigned by InitializeComponent, so this branch does nothing;
            // child controls such as the list view are disposed by base.Dispose once they are in
            // Controls.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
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
            this.contextMenuProblem = new System.Windows.Forms.ContextMenu();
            this.mnuAddPhases = new System.Windows.Forms.MenuItem();
            this.menuItem66 = new System.Windows.Forms.MenuItem();
            this.mnuSetStatus = new System.Windows.Forms.MenuItem();
            this.mnuSetStatusOpen = new System.Windows.Forms.MenuItem();
            this.mnuSetStatusCancelled = new System.Windows.Forms.MenuItem();
            this.mnuSetStatusStopped = new System.Windows.Forms.MenuItem();
            this.mnuSetStatusClosed = new System.Windows.Forms.MenuItem();
            this.menuItem68 = new System.Windows.Forms.MenuItem();
            this.mnuGenerateEpicrise = new System.Windows.Forms.MenuItem();
            this.menuItem7 = new System.Windows.Forms.MenuItem();
            this.mnuViewDetails = new System.Windows.Forms.MenuItem();
            this.menuAddGeneralNote = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.mnuPrint = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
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
            this.menuItem4 = new System.Windows.Forms.MenuItem();
            this.mnuEvalution = new System.Windows.Forms.MenuItem();
            this.SuspendLayout();
            // 
            // contextMenuProblem
            // 
            this.contextMenuProblem.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuAddPhases,
            this.menuItem66,
            this.mnuSetStatus,
            this.menuItem68,
            this.mnuGenerateEpicrise,
            this.menuItem7,
            this.mnuViewDetails,
            this.menuAddGeneralNote,
            menuItem1,
            this.mnuPrint,
            this.menuItem2,
            this.menuItem3,
            this.menuItem4,
            this.mnuEvalution});
            // 
            // mnuAddPhases
            // 
            this.mnuAddPhases.Index = 0;
            this.mnuAddPhases.Text = "Behandling (Enter)";
            // 
            // menuItem66
            // 
            this.menuItem66.Index = 1;
            this.menuItem66.Text = "-";
            // 
            // mnuSetStatus
            // 
            this.mnuSetStatus.Index = 2;
            this.mnuSetStatus.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuSetStatusOpen,
            this.mnuSetStatusCancelled,
            this.mnuSetStatusStopped,
            this.mnuSetStatusClosed});
            this.mnuSetStatus.Text = "Sæt status";
            // 
            // mnuSetStatusOpen
            // 
            this.mnuSetStatusOpen.Index = 0;
            this.mnuSetStatusOpen.Text = "Påbegyndt";
            // 
            // mnuSetStatusCancelled
            // 
            this.mnuSetStatusCancelled.Index = 1;
            this.mnuSetStatusCancelled.Text = "Fejlmarkeret";
            // 
            // mnuSetStatusStopped
            // 
            this.mnuSetStatusStopped.Index = 2;
            this.mnuSetStatusStopped.Text = "Ophørt";
            // 
            // mnuSetStatusClosed
            // 
            this.mnuSetStatusClosed.Index = 3;
            this.mnuSetStatusClosed.Text = "Administrativt afsluttet";
            // 
            // menuItem68
            // 
            this.menuItem68.Index = 3;
            this.menuItem68.Text = "-";
            // 
            // mnuGenerateEpicrise
            // 
            this.mnuGenerateEpicrise.Index = 4;
            this.mnuGenerateEpicrise.Text = "Generér epikrise";
            // 
            // menuItem7
            // 
            this.menuItem7.Index = 5;
            this.menuItem7.Text = "-";
            // 
            // mnuViewDetails
            // 
            this.mnuViewDetails.Index = 6;
            this.mnuViewDetails.Text = "Se detaljer (Alt+Enter)";
            // 
            // menuAddGeneralNote
            // 
            this.menuAddGeneralNote.Index = 7;
            this.menuAddGeneralNote.Text = "Tilføj notat";
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 8;
            this.menuItem1.Text = "-";
            // 
            // mnuPrint
            // 
            this.mnuPrint.Index = 9;
            this.mnuPrint.Text = "Udskriv";
            // 
            // menuItem2
            // 
            this.menuItem2.Index = 10;
            this.menuItem2.Text = "-";
            // 
            // menuItem3
            // 
            this.menuItem3.Index = 11;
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
            // menuItem4
            // 
            this.menuItem4.Index = 12;
            this.menuItem4.Text = "-";
            // 
            // mnuEvalution
            // 
            this.mnuEvalution.Index = 13;
            this.mnuEvalution.Text = "Evaluering";
            // 
            // DiagnosesControl
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.Name = "DiagnosesControl";
            this.Size = new System.Drawing.Size(824, 356);
            this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Builds the list view, its columns and layout, adds it to this control and loads its
		/// saved column layout; the constructor must have run first because the context menu is
		/// attached here.
		/// </summary>
		public void createListView(bool bShowAllColumns)
		{
			this.listViewTasks = new PrireRel.Controls.ListView();
			this.columnHeaderPriority = new System.Windows.Forms.ColumnHeader();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader6 = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderLastModified = new System.Windows.Forms.ColumnHeader();
			// Marks the column as holding dates; Populate supplies a DateTime as the data value
			// for this column so it can be treated as a date rather than as text.
			this.listViewTasks.SetColumnType(columnHeaderLastModified, typeof(DateTime));
			this.columnHeader8 = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderNotesSymbol = new System.Windows.Forms.ColumnHeader();
			this.columnHeader9 = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderLastModifiedBy = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderApproved = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderCreated = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderCreatedBy = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderFullName = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderTitle = new System.Windows.Forms.ColumnHeader();
			this.columnHeaderMateriale = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderConsent = new System.Windows.Forms.ColumnHeader();
            // The approved-date column is typed the same way, and Populate supplies a DateTime or
            // null for it.
            this.listViewTasks.SetColumnType(columnHeaderApproved, typeof(DateTime));
            this.listViewTasks.AllowColumnReorder = true;
			// The full layout adds 19 columns with the created date first; the reduced layout adds
			// just four: priority, diagnosis, location and status.
			if(bShowAllColumns)
			{
				this.listViewTasks.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
                                                                    this.columnHeaderCreated,
                                                                    this.columnHeaderPriority,
                                                                    this.columnHeader3,
                                                                    this.columnHeader1,
                                                                    this.columnHeader2,
                                                                    this.columnHeader4,
                                                                    this.columnHeaderMateriale,
                                                                    this.columnHeader8,
                                                                    this.columnHeaderNotesSymbol,
                                                                    this.columnHeaderConsent,
                                                                    this.columnHeader6,
                                                                    this.columnHeaderFullName,
                                                                    this.columnHeaderTitle,
                                                                    this.columnHeader9,
                                                                    this.columnHeaderCreatedBy,
                                                                    this.columnHeaderLastModified,
                                                                    this.columnHeaderLastModifiedBy,
                                                                    this.columnHeaderApproved,
                                                                    this.columnHeader5});
			}
			else
			{
				this.listViewTasks.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
                                                                    this.columnHeaderPriority,
                                                                    this.columnHeader1,
                                                                    this.columnHeader2,
                                                                    this.columnHeader3});
			}
			// Each layout gets its own configuration name, set before LoadColumnConfig is called
			// further down.
			this.listViewTasks.ConfigName = (bShowAllColumns) ? "M51_A_LVFull" : "M51_A_HalfView";
			// Attaches the menu built in InitializeComponent, so right-clicking a row opens it.
			this.listViewTasks.ContextMenu = this.contextMenuProblem;
			this.listViewTasks.Dock = System.Windows.Forms.DockStyle.Fill;
			this.listViewTasks.Font = new System.Drawing.Font("Verdana", 8F);
			this.listViewTasks.FullRowSelect = true;
			this.listViewTasks.GridLines = true;
			this.listViewTasks.Location = new System.Drawing.Point(0, 0);
			this.listViewTasks.Name = "listViewTasks";
			this.listViewTasks.Size = new System.Drawing.Size(824, 356);
			this.listViewTasks.TabIndex = 0;
			// Details view is what makes the header columns visible at all.
			this.listViewTasks.View = System.Windows.Forms.View.Details;
			// 
			// columnHeaderPriority
			// 
			this.columnHeaderPriority.Text = "P";
			this.columnHeaderPriority.Width = 36;
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "Årsag/Diagnose";
			// The header texts set here must equal the H_ constants in DiagnosesListViewFormat; a
			// header that matches none of them gets "?" in every row.
			this.columnHeader1.Width = 200;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "Sted";
			// 
			// columnHeader3
			// 
			this.columnHeader3.Text = "Status";
			this.columnHeader3.Width = 80;
			// 
			// columnHeader4
			// 
			this.columnHeader4.Text = "Behandling";
			this.columnHeader4.Width = 200;
			// 
			// columnHeader5
			// 
			this.columnHeader5.Text = "Skemaer";
			// Equals H_SCHEMAES and is the last column in the full layout.
			this.columnHeader5.Width = 100;
			// 
			// columnHeader6
			// 
			this.columnHeader6.Text = Statics.DecidedByTitleAbbreviation;
			// 
			// columnHeaderLastModified
			// 
			this.columnHeaderLastModified.Text = "Rettet";
			this.columnHeaderLastModified.Width = 82;
			// 
			// columnHeader8
			// 
			this.columnHeader8.Text = "Aktuel note";
			this.columnHeader8.Width = 100;
			// 
			// columnHeaderNotesSymbol
			// 
			this.columnHeaderNotesSymbol.Text = "Nt.";
			this.columnHeaderNotesSymbol.Width = 20;
			// 
			// columnHeader9
			// 
			this.columnHeader9.Text = "Afdelingsjournal";
			this.columnHeader9.Width = 80;
			// 
			// columnHeaderLastModifiedBy
			// 
			this.columnHeaderLastModifiedBy.Text = "Rettet af";
			this.columnHeaderLastModifiedBy.Width = 100;
			// 
			// columnHeaderApproved
			// 
			this.columnHeaderApproved.Text = "Godkendt dato";
			this.columnHeaderApproved.Width = 100;
			// 
			// columnHeaderCreated
			// 
			this.columnHeaderCreated.Text = "Oprettet";
			this.columnHeaderCreated.Width = 100;
			// 
			// columnHeaderCreatedBy
			// 
			this.columnHeaderCreatedBy.Text = "Oprettet af";
			this.columnHeaderCreatedBy.Width = 100;
			// 
			// columnHeaderFullName
			// 
			this.columnHeaderFullName.Text = "Navn";
			this.columnHeaderFullName.Width = 100;
			// 
			// columnHeaderTitle
			// 
			this.columnHeaderTitle.Text = "Stillingsbetegnelse";
			this.columnHeaderTitle.Width = 100;
			// 
			// columnHeaderMateriale
			// 
			this.columnHeaderMateriale.Text = "Materiale";
			this.columnHeaderMateriale.Width = 100;
            // 
            // columnHeaderConsent
            // 
            this.columnHeaderConsent.Text = "Samtykke";
            this.columnHeaderConsent.Width = 100;

            // Docked to fill, the list view covers the whole 824 by 356 control.
            this.Controls.Add(this.listViewTasks);

            // Must follow adding the columns and setting ConfigName, since the saved layout is
            // read for exactly those columns.
            this.listViewTasks.LoadColumnConfig();

            // Only the full layout has the created column; the index is looked up after the
            // configuration is loaded instead of being assumed to be 0.
            if (this.listViewTasks.Columns.Contains(this.columnHeaderCreated))
                this.listViewTasks.DefaultSortedColumnIndex = this.listViewTasks.Columns.IndexOf(this.columnHeaderCreated);
            // Descending, so with the created column as default the newest entries come first.
            this.listViewTasks.Sorting = SortOrder.Descending;
        }
    }

	/// <summary>
	/// Modal question about unfinished treatments; the caller tells the answer by DialogResult:
	/// Gennemført gives OK, the Annulleret/Fejlmarkeret button Yes, Fortrudt Ignore, Nej No and
	/// Annuller Cancel. Enter triggers OK and Escape triggers Cancel.
	/// </summary>
	public class StatusQueryForm : System.Windows.Forms.Form
	{
		internal PrireRel.Controls.Button buttonCancel;
		internal PrireRel.Controls.Button buttonNo;
		internal PrireRel.Controls.Button buttonJaAnnu;
		internal PrireRel.Controls.Button buttonJaGenn;
		private PrireRel.Controls.Label labelMsg;
		internal PrireRel.Controls.Button buttonRegretted;
		private System.ComponentModel.Container components = null;

		public StatusQueryForm()
		{
			InitializeComponent();

            // Overrides the designer texts so the Yes button and the message read Fejlmarkeret
            // instead of Annulleret; the button's DialogResult stays Yes.
            buttonRegretted.Visible = true;
			buttonJaAnnu.Text = "&Ja-Fejlmarkeret";
			labelMsg.Text = "Ønsker du at ændre ufuldførte behandlinger til status Gennemført, Fejlmarkeret eller Fortrudt?";
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		private void InitializeComponent()
		{
			this.buttonCancel = new PrireRel.Controls.Button();
			this.buttonNo = new PrireRel.Controls.Button();
			this.buttonJaAnnu = new PrireRel.Controls.Button();
			this.buttonJaGenn = new PrireRel.Controls.Button();
			this.labelMsg = new PrireRel.Controls.Label();
			this.buttonRegretted = new PrireRel.Controls.Button();
			this.SuspendLayout();
			// 
			// buttonCancel
			// 
			this.buttonCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(427, 48);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(64, 20);
			this.buttonCancel.TabIndex = 30;
			this.buttonCancel.Text = "&Annulller";
            this.buttonCancel.UseVisualStyleBackColor = false;
			// 
			// buttonNo
			// 
			this.buttonNo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonNo.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonNo.DialogResult = System.Windows.Forms.DialogResult.No;
			this.buttonNo.Location = new System.Drawing.Point(355, 48);
			this.buttonNo.Name = "buttonNo";
			this.buttonNo.Size = new System.Drawing.Size(64, 20);
			this.buttonNo.TabIndex = 20;
			this.buttonNo.Text = "&Nej";
            this.buttonNo.UseVisualStyleBackColor = false;
			// 
			// buttonJaAnnu
			// 
			this.buttonJaAnnu.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.buttonJaAnnu.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonJaAnnu.DialogResult = System.Windows.Forms.DialogResult.Yes;
			this.buttonJaAnnu.Location = new System.Drawing.Point(115, 48);
			this.buttonJaAnnu.Name = "buttonJaAnnu";
			this.buttonJaAnnu.Size = new System.Drawing.Size(100, 20);
			this.buttonJaAnnu.TabIndex = 7;
			this.buttonJaAnnu.Text = "&Ja-Annulleret";
            this.buttonJaAnnu.UseVisualStyleBackColor = false;
			// 
			// buttonJaGenn
			// 
			this.buttonJaGenn.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.buttonJaGenn.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonJaGenn.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonJaGenn.Location = new System.Drawing.Point(8, 48);
			this.buttonJaGenn.Name = "buttonJaGenn";
			this.buttonJaGenn.Size = new System.Drawing.Size(100, 20);
			this.buttonJaGenn.TabIndex = 6;
			this.buttonJaGenn.Text = "Ja-&Gennemført";
            this.buttonJaGenn.UseVisualStyleBackColor = false;
			// 
			// labelMsg
			// 
			this.labelMsg.BackColor = System.Drawing.Color.Transparent;
			this.labelMsg.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
			this.labelMsg.Location = new System.Drawing.Point(8, 8);
			this.labelMsg.Name = "labelMsg";
			this.labelMsg.Size = new System.Drawing.Size(483, 32);
			this.labelMsg.TabIndex = 5;
			this.labelMsg.Text = "Ønsker du at ændre ufuldførte behandlinger til status Gennemført, Annulleret eller" +
				" Fortrudt?";
			// 
			// buttonRegretted
			// 
			this.buttonRegretted.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.buttonRegretted.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.buttonRegretted.DialogResult = System.Windows.Forms.DialogResult.Ignore;
			this.buttonRegretted.Location = new System.Drawing.Point(221, 48);
			this.buttonRegretted.Name = "buttonRegretted";
			this.buttonRegretted.Size = new System.Drawing.Size(100, 20);
			this.buttonRegretted.TabIndex = 8;
			this.buttonRegretted.Text = "Ja-&Fortrudt";
            this.buttonRegretted.UseVisualStyleBackColor = false;
			// 
			// StatusQueryForm
			// 
			this.AcceptButton = this.buttonJaGenn;
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.CancelButton = this.buttonCancel;
			this.ClientSize = new System.Drawing.Size(500, 78);
			this.Controls.Add(this.buttonRegretted);
			this.Controls.Add(this.buttonCancel);
			this.Controls.Add(this.buttonNo);
			this.Controls.Add(this.buttonJaAnnu);
			this.Controls.Add(this.buttonJaGenn);
			this.Controls.Add(this.labelMsg);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmStatusQuery";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Ændre ufuldførte behandlinger";
			this.ResumeLayout(false);

    }
		#endregion
	}

  /// <summary>
  /// Turns one DiagnoseItem, held in a list-view item's Tag, into that item's cells, one per header
  /// in ColumnHeaders, choosing the value by header text.
  /// </summary>
  public class DiagnosesListViewFormat : ListViewFormat
  {
      #region "CONSTANTS"

      internal const string H_TASK = "Årsag/Diagnose";
      internal const string H_LOCATION = "Sted";
      internal const string H_STATUS = "Status";
      internal const string H_PHASES = "Behandling";
      internal const string H_SCHEMAES = "Skemaer";
      internal const string H_LASTMODIFIED = "Rettet";
      internal const string H_NOTES = "Aktuel note";
      internal const string H_NOTES_SYMBOL = "Nt.";
      internal const string H_PRIORITY = "P";
      internal const string H_DEPARTMENT_JOURNAL = "Afdelingsjournal";
      internal const string H_LAST_MODIFIED_BY = "Rettet af";
      internal const string H_APPROVED_DATE = "Godkendt dato";
      internal const string H_CREATED = "Oprettet";
      internal const string H_CREATED_BY = "Oprettet af";
      internal const string H_FULL_NAME = "Navn";
      internal const string H_TITLE = "Stillingsbetegnelse";
      internal const string H_MATERIAL = "Materiale";
      internal const string H_CONCSENT = "Samtykke";

      #endregion

      // Declare an Log4Net logger.
      private static readonly log4net.ILog log =
        log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

    /// <summary>
    /// Used only to look up the department journal column.
    /// </summary>
    private ContinuationBusinessManager _cbm;

    /// <summary>
    /// The manager is stored for later Populate calls; nothing here checks it for null.
    /// </summary>
    public DiagnosesListViewFormat(ContinuationBusinessManager cbm)
    {
        _cbm = cbm;
    }

    public override void Populate(PrireRel.Controls.CleverListViewItem CLVI)
    {
        // The Tag must hold a DiagnoseItem; anything else makes this cast throw
        // InvalidCastException.
        DiagnoseItem continuation = (DiagnoseItem)CLVI.Tag;

        // displayList holds the shown strings and dataList the values behind them; every case adds
        // exactly one entry to each, keeping both aligned with the header order.
        ArrayList displayList = new ArrayList();
        ArrayList dataList = new ArrayList();

        string phasesCSV = "";
        string schemaCSV = "";

        // Build up the strings.
        try
        {
            // A failure is logged and leaves the treatment text empty instead of stopping the row.
            phasesCSV = JournalHelper.ConvertToCSV(continuation.Interventions, true);
        }
        catch (Exception exc)
        {
            log.Error("ConvertToCSV - this has to be fixed! " + exc.Message);
        }

        // Joins the results of every treatment that has any, comma-separated; for example results
        // "A,B" on one and "C" on another give "A,B,C", while treatments with no results add
        // nothing.
        foreach (InterventionItem phase in continuation.Interventions)
        {
            if (phase.Results.Count > 0)
            {
                try
                {
                    string schemaCSVsingle =
                                   JournalHelper.ConvertToCSV(phase.Results);
                    if (schemaCSV != "")
                        schemaCSV += ",";
                    schemaCSV += schemaCSVsingle;
                }
                catch (Exception exc)
                {
                    log.Error("ConvertToCSV - this has to be fixed! " + exc.Message);
                }
            }
        }

        // Build up ListViewItem.
        foreach (ColumnHeader column in ColumnHeaders)
        {
            // Matching is by exact header text, so a renamed header falls through to the default
            // case.
            switch (column.Text)
            {
                case H_TASK:
                    displayList.Add(continuation.Term);
                    dataList.Add(continuation.Term);
                    break;
                case H_LOCATION:
                    displayList.Add(continuation.Location.Text);
                    // Shows the location text but stores the first location's code as data; this
                    // assumes Locations has at least one entry, else the index throws.
                    dataList.Add(continuation.Location.Locations[0].FocusSksCode);
                    break;
                case H_PHASES:
                    displayList.Add(phasesCSV);
                    dataList.Add(phasesCSV);
                    break;
                case H_SCHEMAES:
                    displayList.Add(schemaCSV);
                    dataList.Add(schemaCSV);
                    break;
                case H_DEPARTMENT_JOURNAL:
                    // The department journal text is computed twice, once for display and once for
                    // data.
                    displayList.Add(JournalHelper.GetDepartmentJournal(continuation,_cbm));
                    dataList.Add(JournalHelper.GetDepartmentJournal(continuation, _cbm));
                    break;
                case H_STATUS:
                    displayList.Add(continuation.Status.Term);
                    dataList.Add(continuation.Status.Term);
                    break;
                // These two literal texts are not among the constants; the decided-by column
                // reaches this case only if its header text is one of them. Initials appear only
                // for approved entries, otherwise the cell is empty.
                case "Godk.":
                case "Beh.":
                    string treated = continuation.Status.isApproved ?
                        continuation.Status.Decided.Initials : "";

                    displayList.Add(treated);
                    dataList.Add(treated);
                    break;
                case H_PRIORITY:
                    // A priority of 1000 is shown as an empty cell; any other value is shown as
                    // its number, for example 3 becomes "3".
                    string priority = continuation.Status.Priority == 1000 ?
                        "" : Convert.ToString(continuation.Status.Priority);

                    displayList.Add(priority);
                    dataList.Add(priority);
                    break;
                case H_LASTMODIFIED:
                    // Display text is formatted day first, while the data keeps the DateTime so
                    // the column's date type has a real date to work with.
                    displayList.Add(continuation.Status.Documented.Date.ToString("dd-MM-yyyy HH:mm"));
                    dataList.Add(continuation.Status.Documented.Date);
                    break;
                case H_NOTES:
                    string notes = JournalHelper.GenerateJournalListViewNote(continuation);
                    displayList.Add(notes);
                    dataList.Add(notes);
                    break;
                case H_NOTES_SYMBOL:
                    string programaticNote = "";
                    if (continuation.HasNotes == true)
                        programaticNote = "*";

                    displayList.Add(programaticNote);
                    dataList.Add(programaticNote);
                    break;
                case H_LAST_MODIFIED_BY:
                    displayList.Add(continuation.Status.Documented.Initials);
                    dataList.Add(continuation.Status.Documented.Initials);
                    break;
                case H_APPROVED_DATE:
                    if(continuation.Status.isApproved)
                    {
                        displayList.Add(continuation.Status.Decided.Date.ToString("dd-MM-yyyy HH:mm"));
                        dataList.Add(continuation.Status.Decided.Date);
                    }
                    else
                    {
                        displayList.Add("");
                        // Unapproved entries get an empty text and a null data value.
                        dataList.Add(null);
                    }
                    break;
                case H_CREATED:
                    // The last entry of the status history is taken as the creation record; an
                    // empty history would make the index -1 and throw.
                    DateTime dtCreated = continuation.statusHistory[continuation.statusHistory.Count - 1].Documented.Date;
                    displayList.Add(dtCreated.ToString("dd-MM-yyyy HH:mm"));
                    dataList.Add(dtCreated);
                    break;
                case H_CREATED_BY:
                    // Taken from the same last status-history entry as the created date, with the
                    // same empty-history limit.
                    string createdBy = continuation.statusHistory[continuation.statusHistory.Count - 1].Documented.Initials;
                    displayList.Add(createdBy);
                    dataList.Add(createdBy);
                    break;
                case H_FULL_NAME:
                    // Also read from that last history entry.
                    string name = continuation.statusHistory[continuation.statusHistory.Count - 1].Documented.Name;
                    displayList.Add(name);
                    dataList.Add(name);
                    break;
                case H_TITLE:
                    // Also read from that last history entry.
                    string title = continuation.statusHistory[continuation.statusHistory.Count - 1].Documented.JobTitle;
                    displayList.Add(title);
                    dataList.Add(title);
                    break;
                case H_MATERIAL:
                    string material = string.Empty;
                    // Gathers the materials of all treatments into one collection; when none exist
                    // the cell stays an empty string.
                    MaterialCollection ListViewMaterialList = new MaterialCollection(null);
                    foreach (InterventionItem item in continuation.Interventions)
                    {
                        ListViewMaterialList.AddRange(item.Materials);
                    }
                    if (ListViewMaterialList.Count > 0)
                    {
                        material = JournalHelper.ConvertToCSV(ListViewMaterialList);
                    }
                    displayList.Add(material);
                    dataList.Add(material);
                    break;
                case H_CONCSENT:
                    string konsent = string.Empty;
                    foreach (InterventionItem item in continuation.Interventions)
                    {
                        // Every treatment whose code starts with "BWW21" is checked and the last
                        // one found wins; its status term is shown, and if none match the cell is
                        // empty.
                        if (!string.IsNullOrEmpty(item.SKSCode) && item.SKSCode.StartsWith("BWW21"))
                            konsent = item?.Status?.Term;
                    }
                    displayList.Add(konsent);
                    dataList.Add(konsent);
                    break;
                default:
                    // An unmatched header still adds one entry to each list, so later cells do not
                    // shift columns.
                    displayList.Add("?");
                    dataList.Add("?");
                    break;
            }
        }

        // Styling is applied from the same DiagnoseItem before the cells are filled.
        JournalHelper.addStyleToListViewItem(CLVI, continuation);

        // Hands both parallel lists to the item, which receives its text and data values in header
        // order.
        CLVI.Populate(displayList, dataList);
    }
  }

}
