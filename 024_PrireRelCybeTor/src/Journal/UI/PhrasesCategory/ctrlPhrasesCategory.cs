/*
 * Designer-built user control that holds one details-view list filling the whole control, with a
 * "Navn" column and an "Afdeling/Personlig" column. The list's ConfigName "M71_A" matches the
 * function id that the phrase picker launches from its Kategorier button.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Journal.UI.PhrasesCategory
{
	/// <summary>
	/// Summary description for ctrlPhrasesCategory.
	/// </summary>
	public class ctrlPhrasesCategory : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public ctrlPhrasesCategory()
        {
            // Required for Windows Form Designer support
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

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlPhrasesCategory));
            CLV = new PrireRel.Controls.ListView();
            columnHeader1 = new System.Windows.Forms.ColumnHeader();
            columnHeader2 = new System.Windows.Forms.ColumnHeader();

            this.SuspendLayout();

            this.CLV.AllowColumnReorder = true;
            this.CLV.AllowColumnToggling = false;
            this.CLV.AltColor1 = System.Drawing.Color.FromArgb(((byte)(255)), ((byte)(255)), ((byte)(255)));
            this.CLV.AltColor2 = System.Drawing.Color.FromArgb(((byte)(240)), ((byte)(240)), ((byte)(255)));
            this.CLV.CheckedDataObjects = (System.Collections.ArrayList)resources.GetObject("CLV.CheckedDataObjects");
            this.CLV.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
																				  this.columnHeader1,
																				  this.columnHeader2});
            this.CLV.ConfigName = "M71_A";
            this.CLV.DataList = null;
            this.CLV.DefaultSortedColumnIndex = 0;
            this.CLV.Dock = System.Windows.Forms.DockStyle.Fill;
            this.CLV.EnableSearch = false;
            this.CLV.Font = new System.Drawing.Font("Verdana", 8F);
            this.CLV.FullRowSelect = true;
            this.CLV.GridLines = true;
            this.CLV.ListViewFormat = null;
            this.CLV.Location = new System.Drawing.Point(0, 0);
            this.CLV.Name = "CLV";
            this.CLV.SelectedDataObject = null;
            this.CLV.SelectedDataObjects = (System.Collections.ArrayList)resources.GetObject("CLV.SelectedDataObjects");
            this.CLV.Size = new System.Drawing.Size(428, 388);
            this.CLV.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.CLV.StatusMessageHandler = null;
            this.CLV.TabIndex = 0;
            this.CLV.UseColoredList = false;
            this.CLV.UseCompatibleStateImageBehavior = false;
            this.CLV.View = System.Windows.Forms.View.Details;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Navn";
            this.columnHeader1.Width = 300;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Afdeling/Personlig";
            this.columnHeader2.Width = 120;
            
            // 
            // ctrlPhrasesCategory
            // 
            this.Controls.Add(this.CLV);
            this.Name = "ctrlPhrasesCategory";
            this.Size = new System.Drawing.Size(428, 388);
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// Internal, so other code in the assembly can bind and read this list directly;
        /// InitializeComponent creates it.
        /// </summary>
        internal PrireRel.Controls.ListView CLV;
        private System.Windows.Forms.ColumnHeader columnHeader1;
        private System.Windows.Forms.ColumnHeader columnHeader2;
        private System.ComponentModel.Container components = null;

    }
}
