/*
 * Designer-built user control with two drop-down lists, labelled "Skematype" and "Afdeling", above
 * a single-column details list view that fills the remaining space. The combo boxes and the list
 * view are internal, so code in the same assembly fills them and reads the selection. Apart from
 * the designer's components container, the control holds no state of its own.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using PrireRel.Controls;
using PrireRel.Controls.Interfaces;

using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.UI.AddSchema
{
    /// <summary>
    /// Summary description for ctrlAddSchema.
    /// </summary>
    public class ctrlAddSchema : System.Windows.Forms.UserControl
    {
        private PrireRel.Controls.Label label1;
        private PrireRel.Controls.Label label2;
        /// <summary>
        /// DropDownList style allows only a choice from the supplied items; typed text is not
        /// accepted.
        /// </summary>
        internal PrireRel.Controls.ComboBox comboBoxSchemaType;
        internal PrireRel.Controls.ComboBox comboBoxDepartment;
        /// <summary>
        /// Anchored on all four sides, so it grows with the control; ConfigName is set to "M571".
        /// </summary>
        internal PrireRel.Controls.ListView listViewSchemas;
        private System.Windows.Forms.ColumnHeader columnHeader1;

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public ctrlAddSchema()
        {
            //
            // Required for Windows.Forms Class Composition Designer support
            //
            InitializeComponent();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Only the designer's components container is disposed here; the child controls are
            // disposed through the base class.
            if( disposing )
            {
                if(components != null)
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlAddSchema));
            this.comboBoxSchemaType = new PrireRel.Controls.ComboBox();
            this.comboBoxDepartment = new PrireRel.Controls.ComboBox();
            this.label1 = new PrireRel.Controls.Label();
            this.label2 = new PrireRel.Controls.Label();
            this.listViewSchemas = new PrireRel.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.SuspendLayout();
            // 
            // comboBoxSchemaType
            // 
            this.comboBoxSchemaType.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.comboBoxSchemaType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxSchemaType.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxSchemaType.Location = new System.Drawing.Point(85, 12);
            this.comboBoxSchemaType.MaxDropDownItems = 25;
            this.comboBoxSchemaType.Name = "comboBoxSchemaType";
            this.comboBoxSchemaType.Size = new System.Drawing.Size(216, 21);
            this.comboBoxSchemaType.TabIndex = 0;
            // 
            // comboBoxDepartment
            // 
            this.comboBoxDepartment.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.comboBoxDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDepartment.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxDepartment.Location = new System.Drawing.Point(85, 40);
            this.comboBoxDepartment.MaxDropDownItems = 25;
            this.comboBoxDepartment.Name = "comboBoxDepartment";
            this.comboBoxDepartment.Size = new System.Drawing.Size(216, 21);
            this.comboBoxDepartment.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 8F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label1.Location = new System.Drawing.Point(8, 16);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(84, 16);
            this.label1.TabIndex = 3;
            this.label1.Text = "Skematype";
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 8F);
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
            this.label2.Location = new System.Drawing.Point(8, 44);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(84, 16);
            this.label2.TabIndex = 4;
            this.label2.Text = "Afdeling";
            // 
            // listViewSchemas
            // 
            this.listViewSchemas.AllowColumnReorder = true;
            this.listViewSchemas.AllowColumnSort = true;
            this.listViewSchemas.AllowColumnToggling = false;
            this.listViewSchemas.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
            this.listViewSchemas.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
            this.listViewSchemas.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.listViewSchemas.CheckChangeOnDoubleClick = true;
            this.listViewSchemas.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewSchemas.CheckedDataObjects")));
            this.listViewSchemas.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1});
            this.listViewSchemas.ConfigName = "M571";
            this.listViewSchemas.DataList = null;
            this.listViewSchemas.DefaultSortedColumnIndex = 0;
            this.listViewSchemas.EnableSearch = false;
            this.listViewSchemas.FitToPage = false;
            this.listViewSchemas.Font = new System.Drawing.Font("Verdana", 8F);
            this.listViewSchemas.FullRowSelect = true;
            this.listViewSchemas.GridLines = true;
            this.listViewSchemas.HideSelection = false;
            this.listViewSchemas.ListViewFormat = null;
            this.listViewSchemas.Location = new System.Drawing.Point(0, 68);
            this.listViewSchemas.Name = "listViewSchemas";
            this.listViewSchemas.SelectedDataObject = null;
            this.listViewSchemas.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewSchemas.SelectedDataObjects")));
            this.listViewSchemas.Size = new System.Drawing.Size(314, 240);
            this.listViewSchemas.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewSchemas.StatusMessageHandler = null;
            this.listViewSchemas.TabIndex = 5;
            this.listViewSchemas.Title = "";
            this.listViewSchemas.UseColoredList = false;
            this.listViewSchemas.UseCompatibleStateImageBehavior = false;
            this.listViewSchemas.View = System.Windows.Forms.View.Details;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "Skema";
            this.columnHeader1.Width = 280;
            // 
            // ctrlAddSchema
            // 
            this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.Controls.Add(this.comboBoxDepartment);
            this.Controls.Add(this.comboBoxSchemaType);
            this.Controls.Add(this.listViewSchemas);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Name = "ctrlAddSchema";
            this.Size = new System.Drawing.Size(314, 308);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
