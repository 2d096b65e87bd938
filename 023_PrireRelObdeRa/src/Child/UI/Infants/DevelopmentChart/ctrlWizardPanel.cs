/*
 * Hosts a set of user-control pages and shows one at a time in the central panel, with Previous
 * and Next buttons and a "Page n of m." caption at the bottom. Pages are added through Insert and
 * kept in _arlPages; BeginWizard shows the first one. Every navigation path ends in showPage,
 * which clamps the index, swaps the displayed page and updates the buttons and caption.
 * _intCurrentPage is the state they all share.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;

using log4net;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;


namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart {
	/// <summary>
	/// Wizard panel that shows its pages one at a time with previous/next navigation.
	/// </summary>
	public class ctrlWizardPanel : System.Windows.Forms.UserControl {
		private PrireRel.ObdeRa.Controls.Panel panelWizardPages;
		private PrireRel.ObdeRa.Controls.Panel panelNavButtons;
		private PrireRel.ObdeRa.Controls.Button buttonNextPage;
		private PrireRel.ObdeRa.Controls.Button buttonPrevPage;
		private PrireRel.ObdeRa.Controls.Label labelPageNo;

		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		private ArrayList _arlPages;
		internal PrireRel.ObdeRa.Controls.Panel panel25;
		internal PrireRel.ObdeRa.Controls.Label label3;
		internal PrireRel.ObdeRa.Controls.Label label2;
		internal PrireRel.ObdeRa.Controls.Label label1;
		internal PrireRel.ObdeRa.Controls.Label label18;
		private PrireRel.ObdeRa.Controls.TextBox textBoxCreatedDate;
		private PrireRel.ObdeRa.Controls.TextBox textBoxCreatedBy;
		private PrireRel.ObdeRa.Controls.TextBox textBoxLatestChangedDate;
		private PrireRel.ObdeRa.Controls.TextBox textBoxModifiedBy;
		/// <summary>
		/// Index in _arlPages of the page now displayed, or -1 while none is shown; showPage
		/// compares against it to skip redundant redraws.
		/// </summary>
		private int _intCurrentPage;

		public ctrlWizardPanel() {
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			_arlPages = new ArrayList();
			// Starting at -1 ensures the first showPage(0) never equals the current index and so
			// actually displays page 0.
			this._intCurrentPage = -1;

			this.buttonNextPage.Click += new EventHandler(buttonNextPage_Click);
			this.buttonPrevPage.Click += new EventHandler(buttonPrevPage_Click);

			this.panelWizardPages.BringToFront();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing ) {
			if( disposing ) {
				if( components != null )
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
            this.panelWizardPages = new PrireRel.ObdeRa.Controls.Panel();
            this.panelNavButtons = new PrireRel.ObdeRa.Controls.Panel();
            this.labelPageNo = new PrireRel.ObdeRa.Controls.Label();
            this.buttonPrevPage = new PrireRel.ObdeRa.Controls.Button();
            this.buttonNextPage = new PrireRel.ObdeRa.Controls.Button();
            this.panel25 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxModifiedBy = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxLatestChangedDate = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxCreatedBy = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxCreatedDate = new PrireRel.ObdeRa.Controls.TextBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.label18 = new PrireRel.ObdeRa.Controls.Label();
            this.panelNavButtons.SuspendLayout();
            this.panel25.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelWizardPages
            // 
            this.panelWizardPages.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelWizardPages.Location = new System.Drawing.Point(0, 24);
            this.panelWizardPages.Name = "panelWizardPages";
            this.panelWizardPages.Size = new System.Drawing.Size(888, 416);
            this.panelWizardPages.TabIndex = 2;
            // 
            // panelNavButtons
            // 
            this.panelNavButtons.Controls.Add(this.labelPageNo);
            this.panelNavButtons.Controls.Add(this.buttonPrevPage);
            this.panelNavButtons.Controls.Add(this.buttonNextPage);
            this.panelNavButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelNavButtons.Location = new System.Drawing.Point(0, 440);
            this.panelNavButtons.Name = "panelNavButtons";
            this.panelNavButtons.Size = new System.Drawing.Size(888, 32);
            this.panelNavButtons.TabIndex = 3;
            // 
            // labelPageNo
            // 
            this.labelPageNo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.labelPageNo.BackColor = System.Drawing.Color.Transparent;
            this.labelPageNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPageNo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPageNo.Location = new System.Drawing.Point(416, 8);
            this.labelPageNo.Name = "labelPageNo";
            this.labelPageNo.TabIndex = 2;
            this.labelPageNo.Text = "label1";
            this.labelPageNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // buttonPrevPage
            // 
            this.buttonPrevPage.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonPrevPage.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonPrevPage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonPrevPage.Location = new System.Drawing.Point(13, 6);
            this.buttonPrevPage.Name = "buttonPrevPage";
            this.buttonPrevPage.Size = new System.Drawing.Size(104, 20);
            this.buttonPrevPage.TabIndex = 1;
            this.buttonPrevPage.Text = "Previous Page";
            // 
            // buttonNextPage
            // 
            this.buttonNextPage.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonNextPage.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonNextPage.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonNextPage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonNextPage.Location = new System.Drawing.Point(776, 6);
            this.buttonNextPage.Name = "buttonNextPage";
            this.buttonNextPage.Size = new System.Drawing.Size(104, 20);
            this.buttonNextPage.TabIndex = 0;
            this.buttonNextPage.Text = "Next Page";
            // 
            // panel25
            // 
            this.panel25.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel25.BackColor2 = System.Drawing.Color.White;
            this.panel25.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel25.Controls.Add(this.textBoxModifiedBy);
            this.panel25.Controls.Add(this.textBoxLatestChangedDate);
            this.panel25.Controls.Add(this.textBoxCreatedBy);
            this.panel25.Controls.Add(this.textBoxCreatedDate);
            this.panel25.Controls.Add(this.label3);
            this.panel25.Controls.Add(this.label2);
            this.panel25.Controls.Add(this.label1);
            this.panel25.Controls.Add(this.label18);
            this.panel25.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel25.Location = new System.Drawing.Point(0, 0);
            this.panel25.Name = "panel25";
            this.panel25.Size = new System.Drawing.Size(888, 24);
            this.panel25.TabIndex = 27;
            // 
            // textBoxModifiedBy
            // 
            this.textBoxModifiedBy.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxModifiedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxModifiedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxModifiedBy.Location = new System.Drawing.Point(768, 3);
            this.textBoxModifiedBy.Name = "textBoxModifiedBy";
            this.textBoxModifiedBy.Size = new System.Drawing.Size(104, 19);
            this.textBoxModifiedBy.TabIndex = 14;
            this.textBoxModifiedBy.Text = "";
            // 
            // textBoxLatestChangedDate
            // 
            this.textBoxLatestChangedDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxLatestChangedDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxLatestChangedDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxLatestChangedDate.Location = new System.Drawing.Point(601, 3);
            this.textBoxLatestChangedDate.Name = "textBoxLatestChangedDate";
            this.textBoxLatestChangedDate.Size = new System.Drawing.Size(104, 19);
            this.textBoxLatestChangedDate.TabIndex = 13;
            this.textBoxLatestChangedDate.Text = "";
            // 
            // textBoxCreatedBy
            // 
            this.textBoxCreatedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCreatedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxCreatedBy.Location = new System.Drawing.Point(240, 3);
            this.textBoxCreatedBy.Name = "textBoxCreatedBy";
            this.textBoxCreatedBy.Size = new System.Drawing.Size(104, 19);
            this.textBoxCreatedBy.TabIndex = 12;
            this.textBoxCreatedBy.Text = "";
            // 
            // textBoxCreatedDate
            // 
            this.textBoxCreatedDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCreatedDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxCreatedDate.Location = new System.Drawing.Point(92, 3);
            this.textBoxCreatedDate.Name = "textBoxCreatedDate";
            this.textBoxCreatedDate.Size = new System.Drawing.Size(104, 19);
            this.textBoxCreatedDate.TabIndex = 11;
            this.textBoxCreatedDate.Text = "";
            // 
            // label3
            // 
            this.label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(470, 6);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(130, 16);
            this.label3.TabIndex = 10;
            this.label3.Text = "Sidst ændret dato";
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(744, 4);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(24, 16);
            this.label2.TabIndex = 9;
            this.label2.Text = "Af";
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(216, 7);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(24, 16);
            this.label1.TabIndex = 8;
            this.label1.Text = "Af";
            // 
            // label18
            // 
            this.label18.BackColor = System.Drawing.Color.Transparent;
            this.label18.Font = new System.Drawing.Font("Verdana", 7F);
            this.label18.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label18.Location = new System.Drawing.Point(9, 6);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(79, 16);
            this.label18.TabIndex = 7;
            this.label18.Text = "Opret dato";
            // 
            // ctrlWizardPanel
            // 
            this.Controls.Add(this.panelWizardPages);
            this.Controls.Add(this.panel25);
            this.Controls.Add(this.panelNavButtons);
            this.Name = "ctrlWizardPanel";
            this.Size = new System.Drawing.Size(888, 472);
            this.panelNavButtons.ResumeLayout(false);
            this.panel25.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion

		#region private functions
		private void buttonNextPage_Click(object sender, System.EventArgs e) {
			showPage(_intCurrentPage + 1);
		}


		private void buttonPrevPage_Click(object sender, EventArgs e) {
			showPage(_intCurrentPage - 1);
		}
		
		private void showPage(int pageNo) {
			int minIndex = 0;
			int maxIndex = this._arlPages.Count- 1;

			// Clamping turns out-of-range clicks into no-ops: with 3 pages and current 2, Next
			// calls showPage(3), which clamps to 2, equals the current index and returns.
			if (pageNo < minIndex) {
				pageNo = minIndex;
			}
			if (pageNo > maxIndex) {
				pageNo = maxIndex;
			}

			// With no pages, maxIndex is -1, so any request clamps to -1, matches the initial -1
			// and returns before indexing the empty list.
			if (pageNo == this._intCurrentPage) {
				return;
			}

			this.panelWizardPages.Controls.Clear();

			//Show the new page
			UserControl newPage = (UserControl) this._arlPages[pageNo];
			newPage.Visible = true;
			newPage.Dock = DockStyle.Fill;

			this.panelWizardPages.Controls.Add(newPage);
			this._intCurrentPage = pageNo;

			//Update buttons and markers
			this.buttonPrevPage.Enabled = this._intCurrentPage != minIndex;
			this.buttonNextPage.Enabled = this._intCurrentPage != maxIndex;

            string caption = string.Format("Page {0} of {1}.", this._intCurrentPage + 1, this._arlPages.Count);
			this.labelPageNo.Text = caption;
		}


        #endregion

        #region public functions
        public void RefreshWizard() {
            int currentPage = this._intCurrentPage;
            // Resetting to -1 defeats the same-page check, so the page at the stored index is
            // re-added even though the index is unchanged.
            this._intCurrentPage = -1;
            showPage(currentPage);
        }
        
        public void BeginWizard() {
			showPage(0);
		}



        /// <summary>
        /// Insert does not redisplay, and inserting at or before the current index shifts pages so
        /// _intCurrentPage points at a different page; RefreshWizard shows whatever now sits there.
        /// </summary>
        public void Insert(int index, UserControl page) {
			this._arlPages.Insert(index, page);
		}

		#endregion
    
    }
}
