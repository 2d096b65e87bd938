/*
 * Shows one stored document's details above a list of its history entries, in a user control whose
 * whole layout is built in InitializeComponent. Callers fill the top labels through write-only
 * string properties, each replacing a bracketed placeholder text set at design time. The history
 * list is filled through the internal list view field, since the control loads no data itself.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;

namespace PrireRel.CybeTor.DocumentStore.UI
{
	public class ctrlDocumentStoreHistory : UserControl
	{
		private PrireRel.Controls.GroupBox groupBoxDocument;
        private ColumnHeader columnHeaderStatusDescription;
        private ColumnHeader columnHeaderDocumented;
        private ColumnHeader columnHeaderDocumentedBy;
        private PrireRel.Controls.Label lblDocumentNameValue;
        /// <summary>
        /// Internal rather than private so other code in the assembly can fill it; by default it
        /// sorts descending on column index 1, the date column.
        /// </summary>
        internal PrireRel.Controls.ListView listViewDocumentStoreHistory;
        private ColumnHeader columnHeaderRecipient;
        private PrireRel.Controls.Panel panelTop;
        private PrireRel.Controls.Panel panelDocumentHistory;
        private ColumnHeader columnHeaderSender;
        private PrireRel.Controls.Label lblDocumentTypeValue;
        private PrireRel.Controls.Label lblDescription;
        private PrireRel.Controls.Label lblDocumentType;
        private PrireRel.Controls.Label lblDocumentName;
        private PrireRel.Controls.Label lblStatusDate;
        private PrireRel.Controls.Label lblCreatedDateBy;
        private PrireRel.Controls.Label lblDescriptionValue;

        /// <summary>
        /// Never assigned in this class, which is why Dispose checks it for null first.
        /// </summary>
        private System.ComponentModel.Container components = null;

		public ctrlDocumentStoreHistory()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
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

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlDocumentStoreHistory));
            this.panelTop = new PrireRel.Controls.Panel();
            this.lblStatusDate = new PrireRel.Controls.Label();
            this.lblCreatedDateBy = new PrireRel.Controls.Label();
            this.lblDescriptionValue = new PrireRel.Controls.Label();
            this.lblDocumentTypeValue = new PrireRel.Controls.Label();
            this.lblDescription = new PrireRel.Controls.Label();
            this.lblDocumentType = new PrireRel.Controls.Label();
            this.lblDocumentName = new PrireRel.Controls.Label();
            this.lblDocumentNameValue = new PrireRel.Controls.Label();
            this.panelDocumentHistory = new PrireRel.Controls.Panel();
            this.groupBoxDocument = new PrireRel.Controls.GroupBox();
            this.listViewDocumentStoreHistory = new PrireRel.Controls.ListView();
            this.columnHeaderStatusDescription = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDocumented = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDocumentedBy = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderRecipient = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderSender = new System.Windows.Forms.ColumnHeader();
            this.panelTop.SuspendLayout();
            this.panelDocumentHistory.SuspendLayout();
            this.groupBoxDocument.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.Transparent;
            this.panelTop.Controls.Add(this.lblStatusDate);
            this.panelTop.Controls.Add(this.lblCreatedDateBy);
            this.panelTop.Controls.Add(this.lblDescriptionValue);
            this.panelTop.Controls.Add(this.lblDocumentTypeValue);
            this.panelTop.Controls.Add(this.lblDescription);
            this.panelTop.Controls.Add(this.lblDocumentType);
            this.panelTop.Controls.Add(this.lblDocumentName);
            this.panelTop.Controls.Add(this.lblDocumentNameValue);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(768, 96);
            this.panelTop.TabIndex = 1;
            // 
            // lblStatusDate
            // 
            this.lblStatusDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblStatusDate.BackColor = System.Drawing.Color.Transparent;
            this.lblStatusDate.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblStatusDate.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblStatusDate.Location = new System.Drawing.Point(509, 64);
            this.lblStatusDate.Name = "lblStatusDate";
            this.lblStatusDate.Size = new System.Drawing.Size(251, 16);
            this.lblStatusDate.TabIndex = 7;
            this.lblStatusDate.Text = "Status pr. [dato]: [status]";
            this.lblStatusDate.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblCreatedDateBy
            // 
            this.lblCreatedDateBy.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblCreatedDateBy.BackColor = System.Drawing.Color.Transparent;
            this.lblCreatedDateBy.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblCreatedDateBy.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblCreatedDateBy.Location = new System.Drawing.Point(506, 38);
            this.lblCreatedDateBy.Name = "lblCreatedDateBy";
            this.lblCreatedDateBy.Size = new System.Drawing.Size(254, 16);
            this.lblCreatedDateBy.TabIndex = 6;
            this.lblCreatedDateBy.Text = "Oprettet [dato] af [person]";
            this.lblCreatedDateBy.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblDescriptionValue
            // 
            this.lblDescriptionValue.BackColor = System.Drawing.Color.Transparent;
            this.lblDescriptionValue.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblDescriptionValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblDescriptionValue.Location = new System.Drawing.Point(114, 64);
            this.lblDescriptionValue.Name = "lblDescriptionValue";
            this.lblDescriptionValue.Size = new System.Drawing.Size(310, 16);
            this.lblDescriptionValue.TabIndex = 5;
            this.lblDescriptionValue.Text = "[beskrivelse]";
            // 
            // lblDocumentTypeValue
            // 
            this.lblDocumentTypeValue.BackColor = System.Drawing.Color.Transparent;
            this.lblDocumentTypeValue.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblDocumentTypeValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblDocumentTypeValue.Location = new System.Drawing.Point(114, 38);
            this.lblDocumentTypeValue.Name = "lblDocumentTypeValue";
            this.lblDocumentTypeValue.Size = new System.Drawing.Size(310, 16);
            this.lblDocumentTypeValue.TabIndex = 3;
            this.lblDocumentTypeValue.Text = "[dokument_type]";
            // 
            // lblDescription
            // 
            this.lblDescription.BackColor = System.Drawing.Color.Transparent;
            this.lblDescription.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblDescription.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblDescription.Location = new System.Drawing.Point(6, 64);
            this.lblDescription.Name = "lblDescription";
            this.lblDescription.Size = new System.Drawing.Size(102, 16);
            this.lblDescription.TabIndex = 4;
            this.lblDescription.Text = "Beskrivelse";
            // 
            // lblDocumentType
            // 
            this.lblDocumentType.BackColor = System.Drawing.Color.Transparent;
            this.lblDocumentType.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblDocumentType.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblDocumentType.Location = new System.Drawing.Point(6, 38);
            this.lblDocumentType.Name = "lblDocumentType";
            this.lblDocumentType.Size = new System.Drawing.Size(102, 16);
            this.lblDocumentType.TabIndex = 2;
            this.lblDocumentType.Text = "Dokument type";
            // 
            // lblDocumentName
            // 
            this.lblDocumentName.BackColor = System.Drawing.Color.Transparent;
            this.lblDocumentName.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblDocumentName.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblDocumentName.Location = new System.Drawing.Point(6, 11);
            this.lblDocumentName.Name = "lblDocumentName";
            this.lblDocumentName.Size = new System.Drawing.Size(102, 16);
            this.lblDocumentName.TabIndex = 0;
            this.lblDocumentName.Text = "Dokument navn";
            // 
            // lblDocumentNameValue
            // 
            this.lblDocumentNameValue.BackColor = System.Drawing.Color.Transparent;
            this.lblDocumentNameValue.Font = new System.Drawing.Font("Verdana", 8F);
            this.lblDocumentNameValue.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.lblDocumentNameValue.Location = new System.Drawing.Point(114, 11);
            this.lblDocumentNameValue.Name = "lblDocumentNameValue";
            this.lblDocumentNameValue.Size = new System.Drawing.Size(310, 16);
            this.lblDocumentNameValue.TabIndex = 1;
            this.lblDocumentNameValue.Text = "[dokument_navn]";
            // 
            // panelDocumentHistory
            // 
            this.panelDocumentHistory.BackColor = System.Drawing.Color.Transparent;
            this.panelDocumentHistory.Controls.Add(this.groupBoxDocument);
            this.panelDocumentHistory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelDocumentHistory.Location = new System.Drawing.Point(0, 96);
            this.panelDocumentHistory.Name = "panelDocumentHistory";
            this.panelDocumentHistory.Padding = new System.Windows.Forms.Padding(4);
            this.panelDocumentHistory.Size = new System.Drawing.Size(768, 384);
            this.panelDocumentHistory.TabIndex = 2;
            // 
            // groupBoxDocument
            // 
            this.groupBoxDocument.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBoxDocument.Controls.Add(this.listViewDocumentStoreHistory);
            this.groupBoxDocument.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxDocument.Location = new System.Drawing.Point(4, 4);
            this.groupBoxDocument.Name = "groupBoxDocument";
            this.groupBoxDocument.Size = new System.Drawing.Size(760, 376);
            this.groupBoxDocument.TabIndex = 0;
            this.groupBoxDocument.TabStop = false;
            this.groupBoxDocument.Text = "Dokument &historik";
            // 
            // listViewDocumentStoreHistory
            // 
            this.listViewDocumentStoreHistory.AllowColumnReorder = true;
            this.listViewDocumentStoreHistory.AllowColumnSort = true;
            this.listViewDocumentStoreHistory.AllowColumnToggling = false;
            this.listViewDocumentStoreHistory.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
            this.listViewDocumentStoreHistory.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
            this.listViewDocumentStoreHistory.CheckChangeOnDoubleClick = true;
            this.listViewDocumentStoreHistory.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewDocumentStoreHistory.CheckedDataObjects")));
            this.listViewDocumentStoreHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderStatusDescription,
            this.columnHeaderDocumented,
            this.columnHeaderDocumentedBy,
            this.columnHeaderRecipient,
            this.columnHeaderSender});
            this.listViewDocumentStoreHistory.ConfigName = "M110";
            this.listViewDocumentStoreHistory.DataList = null;
            this.listViewDocumentStoreHistory.DefaultSortedColumnIndex = 1;
            this.listViewDocumentStoreHistory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewDocumentStoreHistory.EnableSearch = false;
            this.listViewDocumentStoreHistory.FitToPage = false;
            this.listViewDocumentStoreHistory.Font = new System.Drawing.Font("Verdana", 8F);
            this.listViewDocumentStoreHistory.FullRowSelect = true;
            this.listViewDocumentStoreHistory.GridLines = true;
            this.listViewDocumentStoreHistory.ListViewFormat = null;
            this.listViewDocumentStoreHistory.Location = new System.Drawing.Point(4, 19);
            this.listViewDocumentStoreHistory.Name = "listViewDocumentStoreHistory";
            this.listViewDocumentStoreHistory.SelectedDataObject = null;
            this.listViewDocumentStoreHistory.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewDocumentStoreHistory.SelectedDataObjects")));
            this.listViewDocumentStoreHistory.Size = new System.Drawing.Size(752, 351);
            this.listViewDocumentStoreHistory.Sorting = System.Windows.Forms.SortOrder.Descending;
            this.listViewDocumentStoreHistory.StatusMessageHandler = null;
            this.listViewDocumentStoreHistory.TabIndex = 2;
            this.listViewDocumentStoreHistory.Title = "";
            this.listViewDocumentStoreHistory.UseColoredList = false;
            this.listViewDocumentStoreHistory.UseCompatibleStateImageBehavior = false;
            this.listViewDocumentStoreHistory.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderStatusDescription
            // 
            this.columnHeaderStatusDescription.Text = "Status";
            this.columnHeaderStatusDescription.Width = 240;
            // 
            // columnHeaderDocumented
            // 
            this.columnHeaderDocumented.Text = "Dato";
            this.columnHeaderDocumented.Width = 100;
            // 
            // columnHeaderDocumentedBy
            // 
            this.columnHeaderDocumentedBy.Text = "Udførende";
            this.columnHeaderDocumentedBy.Width = 70;
            // 
            // columnHeaderRecipient
            // 
            this.columnHeaderRecipient.Text = "Modtager";
            this.columnHeaderRecipient.Width = 160;
            // 
            // columnHeaderSender
            // 
            this.columnHeaderSender.Text = "Afsender";
            this.columnHeaderSender.Width = 160;
            // 
            // ctrlDocumentStoreHistory
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.Controls.Add(this.panelDocumentHistory);
            this.Controls.Add(this.panelTop);
            this.Name = "ctrlDocumentStoreHistory";
            this.Size = new System.Drawing.Size(768, 480);
            this.panelTop.ResumeLayout(false);
            this.panelDocumentHistory.ResumeLayout(false);
            this.groupBoxDocument.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// Write-only: the value goes straight into the label text with no formatting and cannot be
        /// read back.
        /// </summary>
        public string DocumentName
        {
            set
            {
                this.lblDocumentNameValue.Text = value;
            }
        }

        public string DocumentType
        {
            set
            {
                this.lblDocumentTypeValue.Text = value;
            }
        }

        public string Description
        {
            set
            {
                this.lblDescriptionValue.Text = value;
            }
        }

        /// <summary>
        /// The label holds both a date and a person, so callers must pass the whole formatted
        /// sentence.
        /// </summary>
        public string CreateDateBy
        {
            set
            {
                this.lblCreatedDateBy.Text = value;
            }
        }

        public string StatusDate
        {
            set
            {
                this.lblStatusDate.Text = value;
            }
        }
    }
}
