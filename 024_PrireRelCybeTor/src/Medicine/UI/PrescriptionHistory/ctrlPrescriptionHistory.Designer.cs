using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Medicine.UI.PrescriptionHistory
{
  public class ctrlPrescriptionHistory : System.Windows.Forms.UserControl
  {
    /// <summary> 
    /// Required designer variable.
    /// </summary>
    private Container components = null;

    #region Component Designer generated code

    /// <summary> 
    /// 
    /// Constructor
    /// 
    /// </summary>
		public ctrlPrescriptionHistory()
		{
			InitializeComponent();
		}
    public ctrlPrescriptionHistory(string configName)
      : this()
    {
      this.prescriptionHistoryCLV.ConfigName = configName;
      this.prescriptionHistoryCLV.LoadColumnConfig();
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
		#region Visual Inheritance Component Designer generated code
		/// <summary> 
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlPrescriptionHistory));
      this.groupBox1 = new PrireRel.Controls.GroupBox();
      this.panel1 = new PrireRel.Controls.Panel();
      this.prescriptionHistoryCLV = new PrireRel.Controls.ListView();
      this.columnHeaderPrescriptionDate = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderDesignatedPharmacy = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderQuantityCount = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderDrugSKUDetails = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderMedcomStatus = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderPrintStatus = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderDateLastEdited = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderLastEditedBy = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderApprovedStatus = new System.Windows.Forms.ColumnHeader();
      this.columnHeaderApprovedBy = new System.Windows.Forms.ColumnHeader();
      this.contextMenu = new System.Windows.Forms.ContextMenu();
      this.menuShowPrescription = new System.Windows.Forms.MenuItem();
      this.menuItemApprove = new System.Windows.Forms.MenuItem();
      this.panel2 = new PrireRel.Controls.Panel();
      this.reusePrescriptionButton = new PrireRel.Controls.Button();
      this.handOutButton = new PrireRel.Controls.Button();
      this.groupBox1.SuspendLayout();
      this.panel1.SuspendLayout();
      this.panel2.SuspendLayout();
      this.SuspendLayout();
      // 
      // groupBox1
      // 
      this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
      this.groupBox1.Controls.Add(this.panel1);
      this.groupBox1.Dock = System.Windows.Forms.DockStyle.Fill;
      this.groupBox1.Location = new System.Drawing.Point(0, 0);
      this.groupBox1.Name = "groupBox1";
      this.groupBox1.Size = new System.Drawing.Size(1024, 728);
      this.groupBox1.TabIndex = 0;
      this.groupBox1.TabStop = false;
      this.groupBox1.Text = "Re&cepthistorik";
      // 
      // panel1
      // 
      this.panel1.Controls.Add(this.prescriptionHistoryCLV);
      this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
      this.panel1.Location = new System.Drawing.Point(4, 19);
      this.panel1.Name = "panel1";
      this.panel1.Size = new System.Drawing.Size(1016, 703);
      this.panel1.TabIndex = 0;
      // 
      // prescriptionHistoryCLV
      // 
      this.prescriptionHistoryCLV.AllowColumnToggling = false;
      this.prescriptionHistoryCLV.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
      this.prescriptionHistoryCLV.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
      this.prescriptionHistoryCLV.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("prescriptionHistoryCLV.CheckedDataObjects")));
      this.prescriptionHistoryCLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderPrescriptionDate,
            this.columnHeaderDesignatedPharmacy,
            this.columnHeaderQuantityCount,
            this.columnHeaderDrugSKUDetails,
            this.columnHeaderMedcomStatus,
            this.columnHeaderPrintStatus,
            this.columnHeaderDateLastEdited,
            this.columnHeaderLastEditedBy,
            this.columnHeaderApprovedStatus,
            this.columnHeaderApprovedBy});
      this.prescriptionHistoryCLV.ConfigName = "M160B";
      this.prescriptionHistoryCLV.ContextMenu = this.contextMenu;
      this.prescriptionHistoryCLV.DataList = null;
      this.prescriptionHistoryCLV.Dock = System.Windows.Forms.DockStyle.Fill;
      this.prescriptionHistoryCLV.DefaultSortedColumnIndex = 0;
      this.prescriptionHistoryCLV.EnableSearch = false;
      this.prescriptionHistoryCLV.Font = new System.Drawing.Font("Verdana", 8F);
      this.prescriptionHistoryCLV.FullRowSelect = true;
      this.prescriptionHistoryCLV.GridLines = true;
      this.prescriptionHistoryCLV.HideSelection = false;
      this.prescriptionHistoryCLV.ListViewFormat = null;
      this.prescriptionHistoryCLV.Location = new System.Drawing.Point(0, 0);
      this.prescriptionHistoryCLV.Name = "prescriptionHistoryCLV";
      this.prescriptionHistoryCLV.SelectedDataObject = null;
      this.prescriptionHistoryCLV.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("prescriptionHistoryCLV.SelectedDataObjects")));
      this.prescriptionHistoryCLV.Size = new System.Drawing.Size(1016, 703);
      this.prescriptionHistoryCLV.Sorting = System.Windows.Forms.SortOrder.Ascending;
      this.prescriptionHistoryCLV.StatusMessageHandler = null;
      this.prescriptionHistoryCLV.TabIndex = 1;
      this.prescriptionHistoryCLV.UseColoredList = false;
      this.prescriptionHistoryCLV.UseCompatibleStateImageBehavior = false;
      this.prescriptionHistoryCLV.View = System.Windows.Forms.View.Details;
      // 
      // columnHeaderPrescriptionDate
      // 
      this.columnHeaderPrescriptionDate.Text = "Recept dato";
      this.columnHeaderPrescriptionDate.Width = 83;
      // 
      // columnHeaderDesignatedPharmacy
      // 
      this.columnHeaderDesignatedPharmacy.Text = "Modtager Apotek";
      this.columnHeaderDesignatedPharmacy.Width = 118;
      // 
      // columnHeaderQuantityCount
      // 
      this.columnHeaderQuantityCount.Text = "Antal præparater";
      this.columnHeaderQuantityCount.Width = 124;
      // 
      // columnHeaderDrugSKUDetails
      // 
      this.columnHeaderDrugSKUDetails.Text = "Præparatliste";
      this.columnHeaderDrugSKUDetails.Width = 322;
      // 
      // columnHeaderMedcomStatus
      // 
      this.columnHeaderMedcomStatus.Text = "Medcom";
      this.columnHeaderMedcomStatus.Width = 55;
      // 
      // columnHeaderPrintStatus
      // 
      this.columnHeaderPrintStatus.Text = "Printet";
      this.columnHeaderPrintStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      this.columnHeaderPrintStatus.Width = 51;
      // 
      // columnHeaderDateLastEdited
      // 
      this.columnHeaderDateLastEdited.Text = "Rettet";
      this.columnHeaderDateLastEdited.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      this.columnHeaderDateLastEdited.Width = 57;
      // 
      // columnHeaderLastEditedBy
      // 
      this.columnHeaderLastEditedBy.Text = "Rettet Af";
      this.columnHeaderLastEditedBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      this.columnHeaderLastEditedBy.Width = 59;
      // 
      // columnHeaderApprovedStatus
      // 
      this.columnHeaderApprovedStatus.Text = PrireRel.CybeTor.Framework.Statics.DecidedByTitle;
      this.columnHeaderApprovedStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      this.columnHeaderApprovedStatus.Width = 62;
      // 
      // columnHeaderApprovedBy
      // 
      this.columnHeaderApprovedBy.Text = "Godkendt";
      this.columnHeaderApprovedBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      this.columnHeaderApprovedBy.Width = 79;
      // 
      // contextMenu
      // 
      this.contextMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            menuShowPrescription,
            menuItemApprove});
      // 
      // menuShowPrescription
      // 
      this.menuShowPrescription.Index = 0;
      this.menuShowPrescription.Text = "Se recept";
      // 
      // menuItemApprove
      // 
      this.menuItemApprove.Index = 1;
      this.menuItemApprove.Text = "Godkend";
      // 
      // panel2
      // 
      this.panel2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
      this.panel2.Controls.Add(this.reusePrescriptionButton);
      this.panel2.Controls.Add(this.handOutButton);
      this.panel2.Dock = System.Windows.Forms.DockStyle.Bottom;
      this.panel2.Location = new System.Drawing.Point(0, 728);
      this.panel2.Name = "panel2";
      this.panel2.Size = new System.Drawing.Size(1024, 40);
      this.panel2.TabIndex = 2;
      // 
      // reusePrescriptionButton
      // 
      this.reusePrescriptionButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
      this.reusePrescriptionButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
      this.reusePrescriptionButton.DialogResult = System.Windows.Forms.DialogResult.None;
      this.reusePrescriptionButton.Location = new System.Drawing.Point(120, 10);
      this.reusePrescriptionButton.Name = "reusePrescriptionButton";
      this.reusePrescriptionButton.Size = new System.Drawing.Size(130, 20);
      this.reusePrescriptionButton.TabIndex = 1;
      this.reusePrescriptionButton.Text = "Gen&brug recept";
      this.reusePrescriptionButton.UseVisualStyleBackColor = false;
      // 
      // handOutButton
      // 
      this.handOutButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
      this.handOutButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
      this.handOutButton.DialogResult = System.Windows.Forms.DialogResult.None;
      this.handOutButton.Location = new System.Drawing.Point(5, 10);
      this.handOutButton.Name = "handOutButton";
      this.handOutButton.Size = new System.Drawing.Size(100, 20);
      this.handOutButton.TabIndex = 0;
      this.handOutButton.Text = "&Udlever";
      this.handOutButton.UseVisualStyleBackColor = false;
      // 
      // ctrlPrescriptionHistory
      // 
      this.Controls.Add(this.groupBox1);
      this.Controls.Add(this.panel2);
      this.Name = "ctrlPrescriptionHistory";
      this.Size = new System.Drawing.Size(1024, 768);
      this.groupBox1.ResumeLayout(false);
      this.panel1.ResumeLayout(false);
      this.panel2.ResumeLayout(false);
      this.ResumeLayout(false);

    }
    #endregion
    #endregion

    internal PrireRel.Controls.GroupBox groupBox1;
    private PrireRel.Controls.Panel panel1;
    internal PrireRel.Controls.Panel panel2;
    internal PrireRel.Controls.Button reusePrescriptionButton;
    internal PrireRel.Controls.Button handOutButton;
    internal PrireRel.Controls.ListView prescriptionHistoryCLV;
    private ColumnHeader columnHeaderDesignatedPharmacy;
    private ColumnHeader columnHeaderQuantityCount;
    private ColumnHeader columnHeaderDrugSKUDetails;
    private ColumnHeader columnHeaderMedcomStatus;
    private ColumnHeader columnHeaderPrintStatus;
    private ColumnHeader columnHeaderDateLastEdited;
    private ColumnHeader columnHeaderLastEditedBy;
    private ColumnHeader columnHeaderApprovedStatus;
    private ColumnHeader columnHeaderApprovedBy;
    private ContextMenu contextMenu;
    internal MenuItem menuShowPrescription;
    private System.Windows.Forms.ColumnHeader columnHeaderPrescriptionDate;
    internal System.Windows.Forms.MenuItem menuItemApprove;

  }
}
