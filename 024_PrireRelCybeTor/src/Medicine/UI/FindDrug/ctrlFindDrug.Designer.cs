using PrireRel.Controls;
namespace PrireRel.CybeTor.Medicine.UI.FindDrug
{
	public class ctrlFindDrug : System.Windows.Forms.UserControl
	{

		#region Form Designer

		#region Private Designer Variables
		
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private PrireRel.Controls.Panel panel1;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private PrireRel.Controls.Panel panel2;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private PrireRel.Controls.Panel panel3;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private PrireRel.Controls.Label label1;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.TextBox searchStringTextBox;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.RadioButton herbalRadioButton;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.RadioButton localDrugDirRadioButton;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.RadioButton fullCatalogRadioButton;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.ListView searchResultsCLV;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private System.Windows.Forms.ColumnHeader drugNameDosage;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private System.Windows.Forms.ColumnHeader unitsInPackage;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private System.Windows.Forms.ColumnHeader drugMadeBy;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private System.Windows.Forms.ColumnHeader drugPrice;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		private System.Windows.Forms.ColumnHeader pricePerDailyDosage;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.Button searchButton;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.Button infoButton;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.Button wwwDrugCrossInfoButton;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.Button wwwDrugInfoButton;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.Button okButton;
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.Button cancelButton;
		
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
		internal PrireRel.Controls.GUIWatcher guiWatcher;

        [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode"), System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2213:DisposableFieldsShouldBeDisposed", MessageId = "_justLabel")]
        private PrireRel.Controls.Label _justLabel;

		private System.ComponentModel.IContainer components;

		#endregion
		#region Constructors

		public ctrlFindDrug()
		{
			InitializeComponent();
		}
		
		#endregion
		#region Methods
		#region Dispose
		
		/// <summary>
		///   Clean up any resources being used.
		/// </summary>
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA1816:CallGCSuppressFinalizeCorrectly")]
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode"), System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2213:DisposableFieldsShouldBeDisposed", MessageId = "guiWatcher")]
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				// Release the managed resources you added in
				// the derived class here.
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}
		#endregion
		
		#region InitializeComponent
		[System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")] 
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlFindDrug));
			this.panel1 = new PrireRel.Controls.Panel();
			this.fullCatalogRadioButton = new PrireRel.Controls.RadioButton();
			this.localDrugDirRadioButton = new PrireRel.Controls.RadioButton();
			this.herbalRadioButton = new PrireRel.Controls.RadioButton();
			this.searchButton = new PrireRel.Controls.Button();
			this.searchStringTextBox = new PrireRel.Controls.TextBox();
			this.label1 = new PrireRel.Controls.Label();
			this.panel2 = new PrireRel.Controls.Panel();
			this.searchResultsCLV = new PrireRel.Controls.ListView();
			this.drugNameDosage = new System.Windows.Forms.ColumnHeader();
			this.unitsInPackage = new System.Windows.Forms.ColumnHeader();
			this.drugMadeBy = new System.Windows.Forms.ColumnHeader();
			this.drugPrice = new System.Windows.Forms.ColumnHeader();
			this.pricePerDailyDosage = new System.Windows.Forms.ColumnHeader();
			this._justLabel = new PrireRel.Controls.Label();
			this.panel3 = new PrireRel.Controls.Panel();
			this.cancelButton = new PrireRel.Controls.Button();
			this.okButton = new PrireRel.Controls.Button();
			this.wwwDrugInfoButton = new PrireRel.Controls.Button();
			this.wwwDrugCrossInfoButton = new PrireRel.Controls.Button();
			this.infoButton = new PrireRel.Controls.Button();
			this.guiWatcher = new PrireRel.Controls.GUIWatcher(this.components);
			this.panel1.SuspendLayout();
			this.panel2.SuspendLayout();
			this.panel3.SuspendLayout();
			this.SuspendLayout();
			// 
			// panel1
			// 
			this.panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.panel1.Controls.Add(this.fullCatalogRadioButton);
			this.panel1.Controls.Add(this.localDrugDirRadioButton);
			this.panel1.Controls.Add(this.herbalRadioButton);
			this.panel1.Controls.Add(this.searchButton);
			this.panel1.Controls.Add(this.searchStringTextBox);
			this.panel1.Controls.Add(this.label1);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(628, 80);
			this.panel1.TabIndex = 0;
			// 
			// fullCatalogRadioButton
			// 
			this.fullCatalogRadioButton.BackColor = System.Drawing.Color.Transparent;
			this.fullCatalogRadioButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.fullCatalogRadioButton.Font = new System.Drawing.Font("Verdana", 8F);
			this.fullCatalogRadioButton.Location = new System.Drawing.Point(460, 50);
			this.fullCatalogRadioButton.Name = "fullCatalogRadioButton";
			this.guiWatcher.SetNotifyOnChange(this.fullCatalogRadioButton, true);
			this.fullCatalogRadioButton.Size = new System.Drawing.Size(110, 20);
			this.fullCatalogRadioButton.TabIndex = 5;
			this.fullCatalogRadioButton.Text = "Fuldt sortiment";
			this.fullCatalogRadioButton.UseVisualStyleBackColor = false;
			// 
			// localDrugDirRadioButton
			// 
			this.localDrugDirRadioButton.BackColor = System.Drawing.Color.Transparent;
			this.localDrugDirRadioButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.localDrugDirRadioButton.Font = new System.Drawing.Font("Verdana", 8F);
			this.localDrugDirRadioButton.Location = new System.Drawing.Point(460, 30);
			this.localDrugDirRadioButton.Name = "localDrugDirRadioButton";
			this.guiWatcher.SetNotifyOnChange(this.localDrugDirRadioButton, true);
			this.localDrugDirRadioButton.Size = new System.Drawing.Size(130, 20);
			this.localDrugDirRadioButton.TabIndex = 4;
			this.localDrugDirRadioButton.Text = "Lokalt sortiment";
			this.localDrugDirRadioButton.UseVisualStyleBackColor = false;
			// 
			// herbalRadioButton
			// 
			this.herbalRadioButton.BackColor = System.Drawing.Color.Transparent;
			this.herbalRadioButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.herbalRadioButton.Font = new System.Drawing.Font("Verdana", 8F);
			this.herbalRadioButton.Location = new System.Drawing.Point(460, 10);
			this.herbalRadioButton.Name = "herbalRadioButton";
			this.guiWatcher.SetNotifyOnChange(this.herbalRadioButton, true);
			this.herbalRadioButton.Size = new System.Drawing.Size(140, 20);
			this.herbalRadioButton.TabIndex = 3;
			this.herbalRadioButton.Text = "Magistrel ordination";
			this.herbalRadioButton.UseVisualStyleBackColor = false;
			// 
			// searchButton
			// 
			this.searchButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.searchButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.searchButton.Location = new System.Drawing.Point(310, 30);
			this.searchButton.Name = "searchButton";
			this.searchButton.Size = new System.Drawing.Size(70, 20);
			this.searchButton.TabIndex = 2;
			this.searchButton.Text = "&Søg";
			this.searchButton.UseVisualStyleBackColor = false;
			// 
			// searchStringTextBox
			// 
			this.searchStringTextBox.Font = new System.Drawing.Font("Verdana", 8F);
			this.searchStringTextBox.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.searchStringTextBox.Location = new System.Drawing.Point(10, 30);
			this.searchStringTextBox.Name = "searchStringTextBox";
			this.guiWatcher.SetNotifyOnChange(this.searchStringTextBox, true);
			this.searchStringTextBox.Size = new System.Drawing.Size(290, 20);
			this.searchStringTextBox.TabIndex = 1;
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label1.Location = new System.Drawing.Point(10, 10);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(210, 20);
			this.label1.TabIndex = 0;
			this.label1.Text = "Søg på præparatnavn eller indholdsstof";
			// 
			// panel2
			// 
			this.panel2.Controls.Add(this.searchResultsCLV);
			this.panel2.Controls.Add(this._justLabel);
			this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel2.Location = new System.Drawing.Point(0, 80);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(628, 380);
			this.panel2.TabIndex = 1;
			this.panel2.TabStop = true;
			// 
			// searchResultsCLV
			// 
			this.searchResultsCLV.AllowColumnToggling = false;
			this.searchResultsCLV.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
			this.searchResultsCLV.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
			this.searchResultsCLV.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("searchResultsCLV.CheckedDataObjects")));
			this.searchResultsCLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																								this.drugNameDosage,
																								this.unitsInPackage,
																								this.drugMadeBy,
																								this.drugPrice,
																								this.pricePerDailyDosage});
			this.searchResultsCLV.ConfigName = "M160A2";
			this.searchResultsCLV.DataList = null;
			this.searchResultsCLV.DefaultSortedColumnIndex = 0;
			this.searchResultsCLV.Dock = System.Windows.Forms.DockStyle.Fill;
			this.searchResultsCLV.EnableSearch = false;
			this.searchResultsCLV.Font = new System.Drawing.Font("Verdana", 8F);
			this.searchResultsCLV.FullRowSelect = true;
			this.searchResultsCLV.GridLines = true;
			this.searchResultsCLV.ListViewFormat = null;
			this.searchResultsCLV.Location = new System.Drawing.Point(0, 20);
			this.searchResultsCLV.MultiSelect = false;
			this.searchResultsCLV.Name = "searchResultsCLV";
			this.searchResultsCLV.SelectedDataObject = null;
			this.searchResultsCLV.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("searchResultsCLV.SelectedDataObjects")));
			this.searchResultsCLV.Size = new System.Drawing.Size(628, 360);
			this.searchResultsCLV.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.searchResultsCLV.StatusMessageHandler = null;
			this.searchResultsCLV.TabIndex = 1;
			this.searchResultsCLV.UseColoredList = false;
			this.searchResultsCLV.UseCompatibleStateImageBehavior = false;
			this.searchResultsCLV.View = System.Windows.Forms.View.Details;
			// 
			// drugNameDosage
			// 
			this.drugNameDosage.Text = "Præparat";
			this.drugNameDosage.Width = 274;
			// 
			// unitsInPackage
			// 
			this.unitsInPackage.Text = "Pakning";
			this.unitsInPackage.Width = 53;
			// 
			// drugMadeBy
			// 
			this.drugMadeBy.Text = "Leverandør";
			this.drugMadeBy.Width = 144;
			// 
			// drugPrice
			// 
			this.drugPrice.Text = "Pris";
			// 
			// pricePerDailyDosage
			// 
			this.pricePerDailyDosage.Text = "Pris pr. DDD";
			this.pricePerDailyDosage.Width = 85;
			// 
			// _justLabel
			// 
			this._justLabel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
			this._justLabel.Dock = System.Windows.Forms.DockStyle.Top;
			this._justLabel.ForeColor = System.Drawing.Color.White;
			this._justLabel.Location = new System.Drawing.Point(0, 0);
			this._justLabel.Name = "_justLabel";
			this._justLabel.Size = new System.Drawing.Size(628, 20);
			this._justLabel.TabIndex = 0;
			this._justLabel.Text = " &RESULTAT:";
			this._justLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// panel3
			// 
			this.panel3.BackColor = System.Drawing.Color.Empty;
			this.panel3.Controls.Add(this.cancelButton);
			this.panel3.Controls.Add(this.okButton);
			this.panel3.Controls.Add(this.wwwDrugInfoButton);
			this.panel3.Controls.Add(this.wwwDrugCrossInfoButton);
			this.panel3.Controls.Add(this.infoButton);
			this.panel3.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel3.Location = new System.Drawing.Point(0, 460);
			this.panel3.Name = "panel3";
			this.panel3.Size = new System.Drawing.Size(628, 40);
			this.panel3.TabIndex = 2;
			// 
			// cancelButton
			// 
			this.cancelButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.cancelButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.cancelButton.Location = new System.Drawing.Point(550, 10);
			this.cancelButton.Name = "cancelButton";
			this.cancelButton.Size = new System.Drawing.Size(70, 20);
			this.cancelButton.TabIndex = 4;
			this.cancelButton.Text = "&Annuller";
			this.cancelButton.UseVisualStyleBackColor = false;
			// 
			// okButton
			// 
			this.okButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.okButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.okButton.Location = new System.Drawing.Point(470, 10);
			this.okButton.Name = "okButton";
			this.okButton.Size = new System.Drawing.Size(70, 20);
			this.okButton.TabIndex = 3;
			this.okButton.Text = "&Vælg";
			this.okButton.UseVisualStyleBackColor = false;
			// 
			// wwwDrugInfoButton
			// 
			this.wwwDrugInfoButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.wwwDrugInfoButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.wwwDrugInfoButton.Enabled = false;
			this.wwwDrugInfoButton.Location = new System.Drawing.Point(210, 10);
			this.wwwDrugInfoButton.Name = "wwwDrugInfoButton";
			this.wwwDrugInfoButton.Size = new System.Drawing.Size(110, 20);
			this.wwwDrugInfoButton.TabIndex = 2;
			this.wwwDrugInfoButton.Text = "Indlæ&gsseddel";
			this.wwwDrugInfoButton.UseVisualStyleBackColor = false;
			this.wwwDrugInfoButton.Visible = false;
			// 
			// wwwDrugCrossInfoButton
			// 
			this.wwwDrugCrossInfoButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.wwwDrugCrossInfoButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.wwwDrugCrossInfoButton.Enabled = false;
			this.wwwDrugCrossInfoButton.Location = new System.Drawing.Point(100, 10);
			this.wwwDrugCrossInfoButton.Name = "wwwDrugCrossInfoButton";
			this.wwwDrugCrossInfoButton.Size = new System.Drawing.Size(100, 20);
			this.wwwDrugCrossInfoButton.TabIndex = 1;
			this.wwwDrugCrossInfoButton.Text = "&Interaktioner";
			this.wwwDrugCrossInfoButton.UseVisualStyleBackColor = false;
			this.wwwDrugCrossInfoButton.Visible = false;
			// 
			// infoButton
			// 
			this.infoButton.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
			this.infoButton.DialogResult = System.Windows.Forms.DialogResult.None;
			this.infoButton.Location = new System.Drawing.Point(10, 10);
			this.infoButton.Name = "infoButton";
			this.infoButton.Size = new System.Drawing.Size(80, 20);
			this.infoButton.TabIndex = 0;
			this.infoButton.Text = "&Oplysning";
			this.infoButton.UseVisualStyleBackColor = false;
			// 
			// ctrlFindDrug
			// 
			this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
			this.Controls.Add(this.panel3);
			this.Controls.Add(this.panel2);
			this.Controls.Add(this.panel1);
			this.Name = "ctrlFindDrug";
			this.Size = new System.Drawing.Size(628, 500);
			this.panel1.ResumeLayout(false);
			this.panel1.PerformLayout();
			this.panel2.ResumeLayout(false);
			this.panel3.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
		#endregion
		#endregion
	}
}
