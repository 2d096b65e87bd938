/*
 * Provides a dialog that asks for a schema name and a schema type. The type list is filled from
 * the schema type data manager when the form loads. Save accepts only a name that is not blank
 * after trimming. It then sets DialogResult to OK, stores the chosen type and the name in
 * SchemaType and SchemaName, and closes the form. Cancel closes the form with DialogResult.Cancel.
 * The caller reads the properties after the dialog returns.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls;

namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Designer
{
	/// <summary>
	/// Summary description for dlgSaveSchema.
	/// </summary>
	public class dlgSaveSchema : System.Windows.Forms.Form
	{
		private PrireRel.Controls.Label label1;
		private PrireRel.Controls.Label label2;
		private PrireRel.Controls.TextBox txtSchemaName;
		private PrireRel.Controls.ComboBox cmbSchemaType;
		private PrireRel.CybeTor.Controls.GUIValidator guiValidator1;
		private System.Windows.Forms.ErrorProvider errorProvider1;
		private PrireRel.Controls.Button buttonSave;
		private PrireRel.Controls.Button buttonCancel;
		private System.ComponentModel.IContainer components;
		private string _sksCode;
		private PrireRel.General.SchemaTypeObject _schemaType;
		private string _schemaName;

		public dlgSaveSchema()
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

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.label1 = new PrireRel.Controls.Label();
			this.txtSchemaName = new PrireRel.Controls.TextBox();
			this.cmbSchemaType = new PrireRel.Controls.ComboBox();
			this.label2 = new PrireRel.Controls.Label();
			this.guiValidator1 = new PrireRel.CybeTor.Controls.GUIValidator(this.components);
			this.errorProvider1 = new System.Windows.Forms.ErrorProvider();
			this.buttonSave = new PrireRel.Controls.Button();
			this.buttonCancel = new PrireRel.Controls.Button();
			this.SuspendLayout();
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.Font = new System.Drawing.Font("Verdana", 8F);
			this.label1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label1.Location = new System.Drawing.Point(16, 16);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(84, 16);
			this.label1.TabIndex = 0;
			this.label1.Text = "Schema name";
			// 
			// txtSchemaName
			// 
			this.txtSchemaName.Font = new System.Drawing.Font("Verdana", 8F);
			this.txtSchemaName.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.guiValidator1.SetIsBlankAllowed(this.txtSchemaName, false);
			this.txtSchemaName.Location = new System.Drawing.Point(112, 12);
			this.txtSchemaName.Name = "txtSchemaName";
			this.txtSchemaName.Size = new System.Drawing.Size(164, 20);
			this.txtSchemaName.TabIndex = 1;
			this.txtSchemaName.Text = "";
			// 
			// cmbSchemaType
			// 
			this.cmbSchemaType.Font = new System.Drawing.Font("Verdana", 8F);
			this.cmbSchemaType.Location = new System.Drawing.Point(112, 40);
			this.cmbSchemaType.Name = "cmbSchemaType";
			this.cmbSchemaType.Size = new System.Drawing.Size(164, 21);
			this.cmbSchemaType.TabIndex = 2;
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.Font = new System.Drawing.Font("Verdana", 8F);
			this.label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label2.Location = new System.Drawing.Point(16, 44);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(84, 16);
			this.label2.TabIndex = 3;
			this.label2.Text = "Schema type";
			// 
			// guiValidator1
			// 
			this.guiValidator1.CurrentState = true;
			this.guiValidator1.Enabled = true;
			this.guiValidator1.SetFocusOnError = false;
			// 
			// errorProvider1
			// 
			this.errorProvider1.ContainerControl = this;
			// 
			// buttonSave
			// 
			this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSave.Location = new System.Drawing.Point(208, 120);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(68, 20);
			this.buttonSave.TabIndex = 4;
			this.buttonSave.Text = "&Gem";
			this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
			// 
			// buttonCancel
			// 
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(108, 120);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(88, 20);
			this.buttonCancel.TabIndex = 5;
			this.buttonCancel.Text = "Annuller";
			this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
			// 
			// dlgSaveSchema
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.ClientSize = new System.Drawing.Size(290, 157);
			this.Controls.Add(this.txtSchemaName);
			this.Controls.Add(this.buttonCancel);
			this.Controls.Add(this.buttonSave);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.cmbSchemaType);
			this.Controls.Add(this.label1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Name = "dlgSaveSchema";
			this.Text = "Save schema";
			this.Load += new System.EventHandler(this.dlgSaveSchema_Load);
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// This value is only held here. Callers set and read it.
		/// </summary>
		public string SksCode
		{
			get { return _sksCode; }
			set { _sksCode = value; }
		}

		public PrireRel.General.SchemaTypeObject SchemaType
		{
			get { return _schemaType; }
			set { _schemaType = value; }
		}

		public string SchemaName
		{
			get { return _schemaName; }
			set { _schemaName = value; }
		}

		/// <summary>
		/// The combo box shows each schema type by its Name property, and its items are the schema
		/// type objects themselves.
		/// </summary>
		private void Init()
		{
			// Poplate SchemaType combobox
			DataManagerFactory.SchemaTypeDataManager.GetDataList().Populate(this.cmbSchemaType, "Name");
		}

		private void buttonCancel_Click(object sender, System.EventArgs e)
		{
			this.DialogResult = DialogResult.Cancel;
			this.Close();
		}

		private void buttonSave_Click(object sender, System.EventArgs e)
		{
			// A blank name leaves the dialog open with no message and does not change
			// DialogResult.
			if (this.IsValidSchemaName())
			{
				this.DialogResult = DialogResult.OK;
				// If no type is selected, SelectedItem is null and SchemaType becomes null.
				this._schemaType = (PrireRel.General.SchemaTypeObject)this.cmbSchemaType.SelectedItem;
				// The name is stored as typed, with any surrounding spaces, because only the
				// validity check trims it.
				this._schemaName = this.txtSchemaName.Text;
				this.Close();
			}
		}

		private bool IsValidSchemaName()
		{
			// For example, "   " trims to length 0 and is rejected.
			if (this.txtSchemaName.Text.Trim().Length == 0)
			{
				return false;
			}
			return true;
		}

		/// <summary>
		/// Init runs on Load rather than in the constructor, so the data manager is queried only
		/// when the form is shown.
		/// </summary>
		private void dlgSaveSchema_Load(object sender, System.EventArgs e)
		{
			this.Init();
		}
	}
}
