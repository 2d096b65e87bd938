/*
 * A WinForms user control that shows a document's details above a list of that document's history
 * entries. InitializeComponent builds a top panel of caption and value labels, and below it a
 * panel holding a group box with a five-column list view. Each value label starts with bracketed
 * placeholder text, and the write-only properties replace it. Callers set those properties after
 * construction and fill the list view themselves, which is why the list view is internal rather
 * than private.
 */
namespace PrireRel.ObdeRa.DocumentStore.UI
{
    using System;
    using System.Collections;
    using System.ComponentModel;
    using System.Drawing;
    using System.Windows.Forms;

    using PrireRel.Data;
    using PrireRel.Controls;
    using PrireRel.Controls.Interfaces;

    using PrireRel.ObdeRa.Framework;
    using PrireRel.ObdeRa.Data;
    using PrireRel.ObdeRa.Controls;

    using Nullable = NullableTypes;
    using General = PrireRel.General;

    public class CtrlDocumentStoreHistory : System.Windows.Forms.UserControl
    {
        #region Controls -regie

        private PrireRel.ObdeRa.Controls.GroupBox groupBoxDocument;
        private System.Windows.Forms.ColumnHeader columnHeaderStatusDescription;
        private System.Windows.Forms.ColumnHeader columnHeaderDocumented;
        private System.Windows.Forms.ColumnHeader columnHeaderDocumentedBy;
        private PrireRel.ObdeRa.Controls.Label lblDocumentNameValue;
        #endregion
        /// <summary>
        /// The header texts given to this list view's columns (Status, Dato, Udførende, Modtager,
        /// Afsender) are what DocumentStoreHistoryViewFormat matches on, so renaming a header
        /// changes which value its cells show.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ListView listViewDocumentStoreHistory;
        private System.Windows.Forms.ColumnHeader columnHeaderRecipient;
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        private PrireRel.ObdeRa.Controls.Panel panelDocumentHistory;
        private System.Windows.Forms.ColumnHeader columnHeaderSender;
        private PrireRel.ObdeRa.Controls.Label lblDocumentTypeValue;
        private PrireRel.ObdeRa.Controls.Label lblDescription;
        private PrireRel.ObdeRa.Controls.Label lblDocumentType;
        private PrireRel.ObdeRa.Controls.Label lblDocumentName;
        private PrireRel.ObdeRa.Controls.Label lblStatusDate;
        private PrireRel.ObdeRa.Controls.Label lblCreatedDateBy;
        private PrireRel.ObdeRa.Controls.Label lblDescriptionValue;
        internal System.Windows.Forms.Label label1;
        private System.ComponentModel.Container components;

        public CtrlDocumentStoreHistory()
        {
            InitializeComponent();
        }

        // Clean up any resources being used.
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The order of the final Controls.Add calls matters. panelTop is added after the Fill
        /// panel, so it docks first and takes its 96 pixels at the top. The history panel then
        /// fills the remaining 384 of the 480.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlDocumentStoreHistory));
            this.panelDocumentHistory = new PrireRel.ObdeRa.Controls.Panel();
            this.groupBoxDocument = new PrireRel.ObdeRa.Controls.GroupBox();
            this.listViewDocumentStoreHistory = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeaderStatusDescription = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDocumented = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDocumentedBy = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderRecipient = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderSender = new System.Windows.Forms.ColumnHeader();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.label1 = new System.Windows.Forms.Label();
            this.lblStatusDate = new PrireRel.ObdeRa.Controls.Label();
            this.lblCreatedDateBy = new PrireRel.ObdeRa.Controls.Label();
            this.lblDescriptionValue = new PrireRel.ObdeRa.Controls.Label();
            this.lblDocumentTypeValue = new PrireRel.ObdeRa.Controls.Label();
            this.lblDescription = new PrireRel.ObdeRa.Controls.Label();
            this.lblDocumentType = new PrireRel.ObdeRa.Controls.Label();
            this.lblDocumentName = new PrireRel.ObdeRa.Controls.Label();
            this.lblDocumentNameValue = new PrireRel.ObdeRa.Controls.Label();
            this.panelDocumentHistory.SuspendLayout();
            this.groupBoxDocument.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.SuspendLayout();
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
            this.groupBoxDocument.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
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
            this.listViewDocumentStoreHistory.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewDocumentStoreHistory.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listViewDocumentStoreHistory.CheckChangeOnDoubleClick = true;
            this.listViewDocumentStoreHistory.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewDocumentStoreHistory.CheckedDataObjects")));
            this.listViewDocumentStoreHistory.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderStatusDescription,
            this.columnHeaderDocumented,
            this.columnHeaderDocumentedBy,
            this.columnHeaderRecipient,
            this.columnHeaderSender});
            this.listViewDocumentStoreHistory.ConfigName = "M18";
            this.listViewDocumentStoreHistory.DataList = null;
            this.listViewDocumentStoreHistory.DefaultSortedColumnIndex = 1;
            this.listViewDocumentStoreHistory.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewDocumentStoreHistory.EnableSearch = false;
            this.listViewDocumentStoreHistory.FitToPage = false;
            this.listViewDocumentStoreHistory.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewDocumentStoreHistory.ForeColor = System.Drawing.Color.Black;
            this.listViewDocumentStoreHistory.FullRowSelect = true;
            this.listViewDocumentStoreHistory.GridLines = true;
            this.listViewDocumentStoreHistory.HideSelection = false;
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
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.Transparent;
            this.panelTop.Controls.Add(this.label1);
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
            // label1
            // 
            this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.label1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(768, 18);
            this.label1.TabIndex = 73;
            this.label1.Text = "DOKUMENT INFO";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // lblStatusDate
            // 
            this.lblStatusDate.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.lblStatusDate.BackColor = System.Drawing.Color.Transparent;
            this.lblStatusDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblStatusDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.lblStatusDate.Location = new System.Drawing.Point(509, 76);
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
            this.lblCreatedDateBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblCreatedDateBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.lblCreatedDateBy.Location = new System.Drawing.Point(506, 50);
            this.lblCreatedDateBy.Name = "lblCreatedDateBy";
            this.lblCreatedDateBy.Size = new System.Drawing.Size(254, 16);
            this.lblCreatedDateBy.TabIndex = 6;
            this.lblCreatedDateBy.Text = "Oprettet [dato] af [person]";
            this.lblCreatedDateBy.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblDescriptionValue
            // 
            this.lblDescriptionValue.BackColor = System.Drawing.Color.Transparent;
            this.lblDescriptionValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblDescriptionValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.lblDescriptionValue.Location = new System.Drawing.Point(114, 76);
            this.lblDescriptionValue.Name = "lblDescriptionValue";
            this.lblDescriptionValue.Size = new System.Drawing.Size(310, 16);
            this.lblDescriptionValue.TabIndex = 5;
            this.lblDescriptionValue.Text = "[beskrivelse]";
            // 
            // lblDocumentTypeValue
            // 
            this.lblDocumentTypeValue.BackColor = System.Drawing.Color.Transparent;
            this.lblDocumentTypeValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblDocumentTypeValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.lblDocumentTypeValue.Location = new System.Drawing.Point(114, 50);
            this.lblDocumentTypeValue.Name = "lblDocumentTypeValue";
            this.lblDocumentTypeValue.Size = new System.Drawing.Size(310, 16);
            this.lblDocumentTypeValue.TabIndex = 3;
            this.lblDocumentTypeValue.Text = "[dokument_type]";
            // 
            // lblDescription
            // 
            this.lblDescription.BackColor = System.Drawing.Color.Transparent;
            this.lblDescription.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblDescription.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.lblDescription.Location = new System.Drawing.Point(6, 76);
            this.lblDescription.Name = "lblDescription";
            this.lblDescription.Size = new System.Drawing.Size(102, 16);
            this.lblDescription.TabIndex = 4;
            this.lblDescription.Text = "Beskrivelse";
            // 
            // lblDocumentType
            // 
            this.lblDocumentType.BackColor = System.Drawing.Color.Transparent;
            this.lblDocumentType.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblDocumentType.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.lblDocumentType.Location = new System.Drawing.Point(6, 50);
            this.lblDocumentType.Name = "lblDocumentType";
            this.lblDocumentType.Size = new System.Drawing.Size(102, 16);
            this.lblDocumentType.TabIndex = 2;
            this.lblDocumentType.Text = "Dokument type";
            // 
            // lblDocumentName
            // 
            this.lblDocumentName.BackColor = System.Drawing.Color.Transparent;
            this.lblDocumentName.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblDocumentName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.lblDocumentName.Location = new System.Drawing.Point(6, 23);
            this.lblDocumentName.Name = "lblDocumentName";
            this.lblDocumentName.Size = new System.Drawing.Size(102, 16);
            this.lblDocumentName.TabIndex = 0;
            this.lblDocumentName.Text = "Dokument navn";
            // 
            // lblDocumentNameValue
            // 
            this.lblDocumentNameValue.BackColor = System.Drawing.Color.Transparent;
            this.lblDocumentNameValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.lblDocumentNameValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.lblDocumentNameValue.Location = new System.Drawing.Point(114, 23);
            this.lblDocumentNameValue.Name = "lblDocumentNameValue";
            this.lblDocumentNameValue.Size = new System.Drawing.Size(310, 16);
            this.lblDocumentNameValue.TabIndex = 1;
            this.lblDocumentNameValue.Text = "[dokument_navn]";
            // 
            // CtrlDocumentStoreHistory
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.panelDocumentHistory);
            this.Controls.Add(this.panelTop);
            this.Name = "CtrlDocumentStoreHistory";
            this.Size = new System.Drawing.Size(768, 480);
            this.panelDocumentHistory.ResumeLayout(false);
            this.groupBoxDocument.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Each property is set-only, so nothing shown on the control can be read back from it.
        /// </summary>
        public string DocumentName
        {
            set
            {
                lblDocumentNameValue.Text = value;
            }
        }

        public string DocumentType
        {
            set
            {
                lblDocumentTypeValue.Text = value;
            }
        }

        public string Description
        {
            set
            {
                lblDescriptionValue.Text = value;
            }
        }

        /// <summary>
        /// The caller supplies the whole line, including the "Oprettet" wording, because the
        /// control does no formatting of its own.
        /// </summary>
        public string CreateDateBy
        {
            set
            {
                lblCreatedDateBy.Text = value;
            }
        }

        public string StatusDate
        {
            set
            {
                lblStatusDate.Text = value;
            }
        }
    }
}
