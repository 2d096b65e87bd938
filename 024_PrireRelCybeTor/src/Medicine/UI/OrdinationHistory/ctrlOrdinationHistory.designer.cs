using System;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Medicine.UI.OrdinationHistory
{
    /// <summary>
    /// An usercontrol which displays a list of the medicine the selected patient has got.
    /// The medicines are showed as Ordinations (receipt pr medicine).
    /// </summary>
    public class ctrlOrdinationHistory : UserControl
    {
        internal PrireRel.Controls.ListView medicineHistoryCLV;
        internal PrireRel.Controls.Button newOrdinationButton;
        internal PrireRel.Controls.Button stopOrdinationButton;
        internal PrireRel.Controls.Button createReceiptButton;
        internal PrireRel.Controls.Button copySelectedOrdButton;
        internal MenuItem menuShowOrdinations;
        internal MenuItem menuShowPresHistory;
        internal MenuItem menuStopOrdination;
        internal MenuItem menuNewReceipt;
        internal MenuItem menuPrintList;
        internal MenuItem menuItemApprove;

        private ColumnHeader durgStrength;
        private ColumnHeader drugStopDate;
        private ColumnHeader selectedIndication;
        private ColumnHeader selectedDose;
        private ColumnHeader packageSize;
        private ColumnHeader createdBy;
        private ColumnHeader dateCreated;
        private PrireRel.Controls.GroupBox groupBox1;
        private PrireRel.Controls.Panel panel1;
        private PrireRel.Controls.Panel panel2;
        private ColumnHeader approveStatus;
        private ColumnHeader approvedBy;
        private ColumnHeader prescriptionDate;
        private ColumnHeader prescriptionTimes;
        private ColumnHeader pnStatus;
        private ContextMenu clvContextMenu;
        private System.ComponentModel.Container components;

        /// <summary>
        /// Constructor for ctrlOrdinationHistory.
        /// </summary>
        public ctrlOrdinationHistory()
        {
            InitializeComponent();
        }
        protected override void Dispose(bool disposing)
        {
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlOrdinationHistory));
            this.groupBox1 = new PrireRel.Controls.GroupBox();
            this.panel2 = new PrireRel.Controls.Panel();
            this.medicineHistoryCLV = new PrireRel.Controls.ListView();
            this.durgStrength = new System.Windows.Forms.ColumnHeader();
            this.drugStopDate = new System.Windows.Forms.ColumnHeader();
            this.selectedIndication = new System.Windows.Forms.ColumnHeader();
            this.selectedDose = new System.Windows.Forms.ColumnHeader();
            this.packageSize = new System.Windows.Forms.ColumnHeader();
            this.createdBy = new System.Windows.Forms.ColumnHeader();
            this.dateCreated = new System.Windows.Forms.ColumnHeader();
            this.approveStatus = new System.Windows.Forms.ColumnHeader();
            this.approvedBy = new System.Windows.Forms.ColumnHeader();
            this.prescriptionDate = new System.Windows.Forms.ColumnHeader();
            this.prescriptionTimes = new System.Windows.Forms.ColumnHeader();
            this.pnStatus = new System.Windows.Forms.ColumnHeader();
            this.clvContextMenu = new System.Windows.Forms.ContextMenu();
            this.menuShowOrdinations = new System.Windows.Forms.MenuItem();
            this.menuShowPresHistory = new System.Windows.Forms.MenuItem();
            this.menuStopOrdination = new System.Windows.Forms.MenuItem();
            this.menuNewReceipt = new System.Windows.Forms.MenuItem();
            this.menuItemApprove = new System.Windows.Forms.MenuItem();
            this.menuPrintList = new System.Windows.Forms.MenuItem();
            this.panel1 = new PrireRel.Controls.Panel();
            this.copySelectedOrdButton = new PrireRel.Controls.Button();
            this.createReceiptButton = new PrireRel.Controls.Button();
            this.stopOrdinationButton = new PrireRel.Controls.Button();
            this.newOrdinationButton = new PrireRel.Controls.Button();
            this.groupBox1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox1.Controls.Add(this.panel2);
            this.groupBox1.Controls.Add(this.panel1);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(1024, 768);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Medicinhistori&k";
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.medicineHistoryCLV);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel2.Location = new System.Drawing.Point(4, 19);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(1016, 703);
            this.panel2.TabIndex = 1;
            this.panel2.TabStop = true;
            // 
            // medicineHistoryCLV
            // 
            this.medicineHistoryCLV.AllowColumnToggling = false;
            this.medicineHistoryCLV.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.medicineHistoryCLV.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.medicineHistoryCLV.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("medicineHistoryCLV.CheckedDataObjects")));
            this.medicineHistoryCLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.durgStrength,
            this.drugStopDate,
            this.selectedIndication,
            this.selectedDose,
            this.packageSize,
            this.createdBy,
            this.dateCreated,
            this.approveStatus,
            this.approvedBy,
            this.prescriptionDate,
            this.prescriptionTimes,
            this.pnStatus});
            this.medicineHistoryCLV.ConfigName = "M160A";
            this.medicineHistoryCLV.ContextMenu = this.clvContextMenu;
            this.medicineHistoryCLV.DataList = null;
            this.medicineHistoryCLV.DefaultSortedColumnIndex = 0;
            this.medicineHistoryCLV.Dock = System.Windows.Forms.DockStyle.Fill;
            this.medicineHistoryCLV.EnableSearch = false;
            this.medicineHistoryCLV.Font = new System.Drawing.Font("Verdana", 8F);
            this.medicineHistoryCLV.FullRowSelect = true;
            this.medicineHistoryCLV.GridLines = true;
            this.medicineHistoryCLV.HideSelection = false;
            this.medicineHistoryCLV.ListViewFormat = null;
            this.medicineHistoryCLV.Location = new System.Drawing.Point(0, 0);
            this.medicineHistoryCLV.Name = "medicineHistoryCLV";
            this.medicineHistoryCLV.SelectedDataObject = null;
            this.medicineHistoryCLV.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("medicineHistoryCLV.SelectedDataObjects")));
            this.medicineHistoryCLV.Size = new System.Drawing.Size(1016, 703);
            this.medicineHistoryCLV.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.medicineHistoryCLV.StatusMessageHandler = null;
            this.medicineHistoryCLV.TabIndex = 0;
            this.medicineHistoryCLV.UseColoredList = false;
            this.medicineHistoryCLV.UseCompatibleStateImageBehavior = false;
            this.medicineHistoryCLV.View = System.Windows.Forms.View.Details;
            // 
            // durgStrength
            // 
            this.durgStrength.Text = "Præparat";
            this.durgStrength.Width = 83;
            // 
            // drugStopDate
            // 
            this.drugStopDate.Text = "Seponeret";
            this.drugStopDate.Width = 74;
            // 
            // selectedIndication
            // 
            this.selectedIndication.Text = "Indikation";
            this.selectedIndication.Width = 89;
            // 
            // selectedDose
            // 
            this.selectedDose.Text = "Dosis";
            this.selectedDose.Width = 44;
            // 
            // packageSize
            // 
            this.packageSize.Text = "Pakning";
            this.packageSize.Width = 62;
            // 
            // createdBy
            // 
            this.createdBy.Text = "Oprettet af";
            this.createdBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.createdBy.Width = 101;
            // 
            // dateCreated
            // 
            this.dateCreated.Text = "Oprettet";
            this.dateCreated.Width = 70;
            // 
            // approveStatus
            // 
            this.approveStatus.Text = "Godkendt";
            this.approveStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.approveStatus.Width = 76;
            // 
            // approvedBy
            // 
            this.approvedBy.Text = global::PrireRel.CybeTor.Framework.Statics.DecidedByTitle;
            this.approvedBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
            this.approvedBy.Width = 116;
            // 
            // prescriptionDate
            // 
            this.prescriptionDate.Text = "Sidst udleveret";
            this.prescriptionDate.Width = 115;
            // 
            // prescriptionTimes
            // 
            this.prescriptionTimes.Text = "Antal udleveringer";
            this.prescriptionTimes.Width = 142;
            // 
            // pnStatus
            // 
            this.pnStatus.Text = "PN";
            this.pnStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.pnStatus.Width = 38;
            // 
            // clvContextMenu
            // 
            this.clvContextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuShowOrdinations,
            this.menuShowPresHistory,
            this.menuStopOrdination,
            this.menuNewReceipt,
            this.menuItemApprove,
            this.menuPrintList});
            // 
            // menuShowOrdinations
            // 
            this.menuShowOrdinations.Index = 0;
            this.menuShowOrdinations.Text = "Se ordination";
            // 
            // menuShowPresHistory
            // 
            this.menuShowPresHistory.Index = 1;
            this.menuShowPresHistory.Text = "Se udleveringshistorik";
            // 
            // menuStopOrdination
            // 
            this.menuStopOrdination.Index = 2;
            this.menuStopOrdination.Text = "Seponér ordination";
            // 
            // menuNewReceipt
            // 
            this.menuNewReceipt.Index = 3;
            this.menuNewReceipt.Text = "Ny recept";
            // 
            // menuItemApprove
            // 
            this.menuItemApprove.Index = 4;
            this.menuItemApprove.Text = "Godkend";
            // 
            // menuPrintList
            // 
            this.menuPrintList.Index = 5;
            this.menuPrintList.Text = "Udskriv liste";
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.panel1.Controls.Add(this.copySelectedOrdButton);
            this.panel1.Controls.Add(this.createReceiptButton);
            this.panel1.Controls.Add(this.stopOrdinationButton);
            this.panel1.Controls.Add(this.newOrdinationButton);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel1.Location = new System.Drawing.Point(4, 722);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1016, 40);
            this.panel1.TabIndex = 2;
            // 
            // copySelectedOrdButton
            // 
            this.copySelectedOrdButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.copySelectedOrdButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.copySelectedOrdButton.DialogResult = System.Windows.Forms.DialogResult.None;
            this.copySelectedOrdButton.Location = new System.Drawing.Point(370, 10);
            this.copySelectedOrdButton.Name = "copySelectedOrdButton";
            this.copySelectedOrdButton.Size = new System.Drawing.Size(120, 20);
            this.copySelectedOrdButton.TabIndex = 3;
            this.copySelectedOrdButton.Text = "Genbrug ord&ination";
            this.copySelectedOrdButton.UseVisualStyleBackColor = false;
            // 
            // createReceiptButton
            // 
            this.createReceiptButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.createReceiptButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.createReceiptButton.DialogResult = System.Windows.Forms.DialogResult.None;
            this.createReceiptButton.Location = new System.Drawing.Point(265, 10);
            this.createReceiptButton.Name = "createReceiptButton";
            this.createReceiptButton.Size = new System.Drawing.Size(90, 20);
            this.createReceiptButton.TabIndex = 2;
            this.createReceiptButton.Text = "Ny &recept";
            this.createReceiptButton.UseVisualStyleBackColor = false;
            // 
            // stopOrdinationButton
            // 
            this.stopOrdinationButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.stopOrdinationButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.stopOrdinationButton.DialogResult = System.Windows.Forms.DialogResult.None;
            this.stopOrdinationButton.Location = new System.Drawing.Point(120, 10);
            this.stopOrdinationButton.Name = "stopOrdinationButton";
            this.stopOrdinationButton.Size = new System.Drawing.Size(130, 20);
            this.stopOrdinationButton.TabIndex = 1;
            this.stopOrdinationButton.Text = "&Seponér ordination";
            this.stopOrdinationButton.UseVisualStyleBackColor = false;
            // 
            // newOrdinationButton
            // 
            this.newOrdinationButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.newOrdinationButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.newOrdinationButton.DialogResult = System.Windows.Forms.DialogResult.None;
            this.newOrdinationButton.Location = new System.Drawing.Point(5, 10);
            this.newOrdinationButton.Name = "newOrdinationButton";
            this.newOrdinationButton.Size = new System.Drawing.Size(100, 20);
            this.newOrdinationButton.TabIndex = 0;
            this.newOrdinationButton.Text = "Ny &ordination";
            this.newOrdinationButton.UseVisualStyleBackColor = false;
            // 
            // ctrlOrdinationHistory
            // 
            this.Controls.Add(this.groupBox1);
            this.Name = "ctrlOrdinationHistory";
            this.Size = new System.Drawing.Size(1024, 768);
            this.groupBox1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
