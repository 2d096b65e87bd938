using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Controls;

namespace PrireRel.CybeTor.Admin.UI.LocalDrugCatalog
{
	public class LocalDrugCatalogControl : UserControl
	{
		#region Designer
		internal PrireRel.Controls.Button btnSerach;
		private PrireRel.Controls.Panel panel1;
		internal System.Windows.Forms.MenuItem mnuRemoveFromLocalCatalog;
		internal System.Windows.Forms.ContextMenu clvContextMenu;
		internal PrireRel.Controls.ListView clvLocalDrugCatalog;
		private System.Windows.Forms.ColumnHeader drugNameDosage;
		private System.Windows.Forms.ColumnHeader unitsInPackage;
		private System.Windows.Forms.ColumnHeader drugMadeBy;
		private System.Windows.Forms.ColumnHeader drugPrice;
		private System.Windows.Forms.ColumnHeader pricePerDailyDosage;
		private System.ComponentModel.Container components;
        #endregion

        #region constructor and Dispose

        public LocalDrugCatalogControl()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		protected override void Dispose( bool disposing )
		{
		  if( disposing ) components?.Dispose();

		  base.Dispose(disposing );
    }
    #endregion
    #region InitializeComponent
    private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager( typeof( LocalDrugCatalogControl ) );
			this.clvContextMenu = new System.Windows.Forms.ContextMenu();
			this.mnuRemoveFromLocalCatalog = new System.Windows.Forms.MenuItem();
			this.btnSerach = new PrireRel.Controls.Button();
			this.panel1 = new PrireRel.Controls.Panel();
			this.clvLocalDrugCatalog = new PrireRel.Controls.ListView();
			this.drugNameDosage = new System.Windows.Forms.ColumnHeader();
			this.unitsInPackage = new System.Windows.Forms.ColumnHeader();
			this.drugMadeBy = new System.Windows.Forms.ColumnHeader();
			this.drugPrice = new System.Windows.Forms.ColumnHeader();
			this.pricePerDailyDosage = new System.Windows.Forms.ColumnHeader();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// clvContextMenu
			// 
			this.clvContextMenu.MenuItems.AddRange( new System.Windows.Forms.MenuItem[] {
																							this.mnuRemoveFromLocalCatalog} );
			this.clvContextMenu.Popup += new System.EventHandler( this.contextMenu1_Popup );
			// 
			// mnuRemoveFromLocalCatalog
			// 
			this.mnuRemoveFromLocalCatalog.Index = 0;
			this.mnuRemoveFromLocalCatalog.Text = "Fjern fra Lokalt sortiment";
			// 
			// btnSerach
			// 
			this.btnSerach.BackColor = System.Drawing.Color.FromArgb( ( ( System.Byte )( 231 ) ), ( ( System.Byte )( 243 ) ), ( ( System.Byte )( 255 ) ) );
			this.btnSerach.DialogResult = System.Windows.Forms.DialogResult.None;
			this.btnSerach.Location = new System.Drawing.Point( 616, 8 );
			this.btnSerach.Name = "btnSerach";
			this.btnSerach.Size = new System.Drawing.Size( 72, 20 );
			this.btnSerach.TabIndex = 2;
			this.btnSerach.Text = "&Søg";
			this.btnSerach.UseVisualStyleBackColor = false;
			// 
			// panel1
			// 
			this.panel1.Controls.Add( this.btnSerach );
			this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel1.Location = new System.Drawing.Point( 0, 440 );
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size( 704, 40 );
			this.panel1.TabIndex = 1;
			// 
			// clvLocalDrugCatalog
			// 
			this.clvLocalDrugCatalog.AllowColumnToggling = false;
			this.clvLocalDrugCatalog.AltColor1 = System.Drawing.Color.FromArgb( ( ( System.Byte )( 255 ) ), ( ( System.Byte )( 255 ) ), ( ( System.Byte )( 255 ) ) );
			this.clvLocalDrugCatalog.AltColor2 = System.Drawing.Color.FromArgb( ( ( System.Byte )( 240 ) ), ( ( System.Byte )( 240 ) ), ( ( System.Byte )( 255 ) ) );
			this.clvLocalDrugCatalog.CheckedDataObjects = ( ( System.Collections.ArrayList )( resources.GetObject( "clvLocalDrugCatalog.CheckedDataObjects" ) ) );
			this.clvLocalDrugCatalog.Columns.AddRange( new System.Windows.Forms.ColumnHeader[] {
																									this.drugNameDosage,
																									this.unitsInPackage,
																									this.drugMadeBy,
																									this.drugPrice,
																									this.pricePerDailyDosage} );
			this.clvLocalDrugCatalog.ConfigName = "M160E";
			this.clvLocalDrugCatalog.ContextMenu = this.clvContextMenu;
			this.clvLocalDrugCatalog.DataList = null;
			this.clvLocalDrugCatalog.DefaultSortedColumnIndex = 0;
			this.clvLocalDrugCatalog.Dock = System.Windows.Forms.DockStyle.Fill;
			this.clvLocalDrugCatalog.EnableSearch = false;
			this.clvLocalDrugCatalog.Font = new System.Drawing.Font( "Verdana", 8F );
			this.clvLocalDrugCatalog.FullRowSelect = true;
			this.clvLocalDrugCatalog.GridLines = true;
			this.clvLocalDrugCatalog.ListViewFormat = null;
			this.clvLocalDrugCatalog.Location = new System.Drawing.Point( 0, 0 );
			this.clvLocalDrugCatalog.Name = "clvLocalDrugCatalog";
			this.clvLocalDrugCatalog.SelectedDataObject = null;
			this.clvLocalDrugCatalog.SelectedDataObjects = ( ( System.Collections.ArrayList )( resources.GetObject( "clvLocalDrugCatalog.SelectedDataObjects" ) ) );
			this.clvLocalDrugCatalog.Size = new System.Drawing.Size( 704, 480 );
			this.clvLocalDrugCatalog.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.clvLocalDrugCatalog.StatusMessageHandler = null;
			this.clvLocalDrugCatalog.TabIndex = 0;
			this.clvLocalDrugCatalog.UseColoredList = false;
			this.clvLocalDrugCatalog.UseCompatibleStateImageBehavior = false;
			this.clvLocalDrugCatalog.View = System.Windows.Forms.View.Details;
			// 
			// drugNameDosage
			// 
			this.drugNameDosage.Text = "Præparat";
			this.drugNameDosage.Width = 269;
			// 
			// unitsInPackage
			// 
			this.unitsInPackage.Text = "Pakning";
			this.unitsInPackage.Width = 113;
			// 
			// drugMadeBy
			// 
			this.drugMadeBy.Text = "Leverandør";
			this.drugMadeBy.Width = 144;
			// 
			// drugPrice
			// 
			this.drugPrice.Text = "Pris";
			this.drugPrice.Width = 79;
			// 
			// pricePerDailyDosage
			// 
			this.pricePerDailyDosage.Text = "Pris pr. DDD";
			this.pricePerDailyDosage.Width = 92;
			// 
			// LocalDrugCatalogControl
			// 
			this.Controls.Add( this.clvLocalDrugCatalog );
			this.Controls.Add( this.panel1 );
			this.Name = "ctrlAdminLocalCatalog";
			this.Size = new System.Drawing.Size( 704, 480 );
			this.panel1.ResumeLayout( false );
			this.ResumeLayout( false );
		}
    #endregion

    private void contextMenu1_Popup(object sender, EventArgs e)
    {
      //Kontrol for at se om der er nogen linier i clv og om der er markeret en.
      if (clvLocalDrugCatalog.Items.Count > 0
          && clvLocalDrugCatalog.SelectedItems.Count > 0)
      {
        mnuRemoveFromLocalCatalog.Enabled = true;
      }
      else
      {
        mnuRemoveFromLocalCatalog.Enabled = false;
      }
    }
  }
}
