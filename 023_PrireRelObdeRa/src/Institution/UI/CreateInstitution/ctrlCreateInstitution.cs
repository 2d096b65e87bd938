/*
 * Windows Forms user control for entering a new institution. A group box filling the control holds
 * code and name text boxes, a type combo and a health visitor combo, and Save and Cancel buttons
 * sit in a panel docked at the bottom. Clicking a button only raises Create or Cancel. The owner,
 * CreateInstitutionUIP, reads and fills the fields directly, so they are internal or public.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Institution.DL;
using log4net;
using PrireRel.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Institution.UI.CreateInstitution
{
	/// <summary>
	/// Control that allows the user to create an institution
	/// </summary>
    public class ctrlCreateInstitution : System.Windows.Forms.UserControl
    {
        #region controls
        internal System.Windows.Forms.Panel panelButtons;
        public PrireRel.ObdeRa.Controls.Button buttonCreateInstitutionSave;
        public PrireRel.ObdeRa.Controls.Button buttonCreateInstitutionCancel;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxCreateInstitution;
        /// <summary>
        /// DropDownList style, so the user can only pick items the owner has filled in.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxCreateInstitutionHealthVisitor;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxCreateInstitutionType;
        internal PrireRel.ObdeRa.Controls.Label labelCreateInstitutionHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label labelCreateInstitutionType;
        public PrireRel.ObdeRa.Controls.TextBox textBoxCreateInstitutionNamee;
        internal PrireRel.ObdeRa.Controls.Label labelCreateInstitutionCode;
        internal PrireRel.ObdeRa.Controls.Label labelCreateInstitutionsName;
        public PrireRel.ObdeRa.Controls.TextBox textBoxCreateInstitutionCode;
        #endregion

        /// <summary>
        /// Raised with this control as sender and null EventArgs; CreateInstitutionUIP subscribes
        /// only once its data is ready.
        /// </summary>
        public event EventHandler Create;
        public event EventHandler Cancel;
        
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;
        
        /// <summary>
        /// Constructor. Initializes component
        /// </summary>
        public ctrlCreateInstitution()
        {            
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            // Only managed disposal releases the designer container; the base call runs in both
            // cases.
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
            this.panelButtons = new System.Windows.Forms.Panel();
            this.buttonCreateInstitutionSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreateInstitutionCancel = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxCreateInstitution = new PrireRel.ObdeRa.Controls.GroupBox();
            this.ComboBoxCreateInstitutionHealthVisitor = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxCreateInstitutionType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelCreateInstitutionHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateInstitutionType = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxCreateInstitutionNamee = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelCreateInstitutionCode = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateInstitutionsName = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxCreateInstitutionCode = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelButtons.SuspendLayout();
            this.groupBoxCreateInstitution.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelButtons
            // 
            this.panelButtons.BackColor = System.Drawing.Color.White;
            this.panelButtons.Controls.Add(this.buttonCreateInstitutionSave);
            this.panelButtons.Controls.Add(this.buttonCreateInstitutionCancel);
            this.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelButtons.Location = new System.Drawing.Point(0, 160);
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new System.Drawing.Size(288, 32);
            this.panelButtons.TabIndex = 14;
            // 
            // buttonCreateInstitutionSave
            // 
            this.buttonCreateInstitutionSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateInstitutionSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonCreateInstitutionSave.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.buttonCreateInstitutionSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateInstitutionSave.Location = new System.Drawing.Point(112, 6);
            this.buttonCreateInstitutionSave.Name = "buttonCreateInstitutionSave";
            this.buttonCreateInstitutionSave.Size = new System.Drawing.Size(80, 20);
            this.buttonCreateInstitutionSave.TabIndex = 3;
            this.buttonCreateInstitutionSave.Text = "&Gem";
            this.buttonCreateInstitutionSave.Click += new System.EventHandler(this.buttonCreateInstitutionSave_Click);
            // 
            // buttonCreateInstitutionCancel
            // 
            this.buttonCreateInstitutionCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateInstitutionCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
            this.buttonCreateInstitutionCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.buttonCreateInstitutionCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateInstitutionCancel.Location = new System.Drawing.Point(200, 6);
            this.buttonCreateInstitutionCancel.Name = "buttonCreateInstitutionCancel";
            this.buttonCreateInstitutionCancel.Size = new System.Drawing.Size(80, 20);
            this.buttonCreateInstitutionCancel.TabIndex = 4;
            this.buttonCreateInstitutionCancel.Text = "&Annuller";
            this.buttonCreateInstitutionCancel.Click += new System.EventHandler(this.buttonCreateInstitutionCancel_Click);
            // 
            // groupBoxCreateInstitution
            // 
            this.groupBoxCreateInstitution.BackColor = System.Drawing.Color.Red;
            this.groupBoxCreateInstitution.Controls.Add(this.ComboBoxCreateInstitutionHealthVisitor);
            this.groupBoxCreateInstitution.Controls.Add(this.ComboBoxCreateInstitutionType);
            this.groupBoxCreateInstitution.Controls.Add(this.labelCreateInstitutionHealthVisitor);
            this.groupBoxCreateInstitution.Controls.Add(this.labelCreateInstitutionType);
            this.groupBoxCreateInstitution.Controls.Add(this.textBoxCreateInstitutionNamee);
            this.groupBoxCreateInstitution.Controls.Add(this.labelCreateInstitutionCode);
            this.groupBoxCreateInstitution.Controls.Add(this.labelCreateInstitutionsName);
            this.groupBoxCreateInstitution.Controls.Add(this.textBoxCreateInstitutionCode);
            this.groupBoxCreateInstitution.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxCreateInstitution.Location = new System.Drawing.Point(0, 0);
            this.groupBoxCreateInstitution.Name = "groupBoxCreateInstitution";
            this.groupBoxCreateInstitution.Size = new System.Drawing.Size(288, 192);
            this.groupBoxCreateInstitution.TabIndex = 13;
            this.groupBoxCreateInstitution.TabStop = false;
            this.groupBoxCreateInstitution.Text = "Opret institution";
            // 
            // ComboBoxCreateInstitutionHealthVisitor
            // 
            this.ComboBoxCreateInstitutionHealthVisitor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxCreateInstitutionHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxCreateInstitutionHealthVisitor.ItemHeight = 12;
            this.ComboBoxCreateInstitutionHealthVisitor.Location = new System.Drawing.Point(128, 128);
            this.ComboBoxCreateInstitutionHealthVisitor.Name = "ComboBoxCreateInstitutionHealthVisitor";
            this.ComboBoxCreateInstitutionHealthVisitor.Size = new System.Drawing.Size(152, 19);
            this.ComboBoxCreateInstitutionHealthVisitor.TabIndex = 11;
            // 
            // ComboBoxCreateInstitutionType
            // 
            this.ComboBoxCreateInstitutionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBoxCreateInstitutionType.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxCreateInstitutionType.ItemHeight = 12;
            this.ComboBoxCreateInstitutionType.Location = new System.Drawing.Point(128, 96);
            this.ComboBoxCreateInstitutionType.Name = "ComboBoxCreateInstitutionType";
            this.ComboBoxCreateInstitutionType.Size = new System.Drawing.Size(152, 19);
            this.ComboBoxCreateInstitutionType.TabIndex = 10;
            // 
            // labelCreateInstitutionHealthVisitor
            // 
            this.labelCreateInstitutionHealthVisitor.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateInstitutionHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateInstitutionHealthVisitor.ForeColor = System.Drawing.Color.Black;
            this.labelCreateInstitutionHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateInstitutionHealthVisitor.Location = new System.Drawing.Point(16, 128);
            this.labelCreateInstitutionHealthVisitor.Name = "labelCreateInstitutionHealthVisitor";
            this.labelCreateInstitutionHealthVisitor.Size = new System.Drawing.Size(88, 16);
            this.labelCreateInstitutionHealthVisitor.TabIndex = 9;
            this.labelCreateInstitutionHealthVisitor.Text = "Fagperson";
            // 
            // labelCreateInstitutionType
            // 
            this.labelCreateInstitutionType.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateInstitutionType.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateInstitutionType.ForeColor = System.Drawing.Color.Black;
            this.labelCreateInstitutionType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateInstitutionType.Location = new System.Drawing.Point(16, 96);
            this.labelCreateInstitutionType.Name = "labelCreateInstitutionType";
            this.labelCreateInstitutionType.Size = new System.Drawing.Size(88, 16);
            this.labelCreateInstitutionType.TabIndex = 8;
            this.labelCreateInstitutionType.Text = "Type";
            // 
            // textBoxCreateInstitutionNamee
            // 
            this.textBoxCreateInstitutionNamee.AutoSize = false;
            this.textBoxCreateInstitutionNamee.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCreateInstitutionNamee.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxCreateInstitutionNamee.Location = new System.Drawing.Point(128, 64);
            this.textBoxCreateInstitutionNamee.Name = "textBoxCreateInstitutionNamee";
            this.textBoxCreateInstitutionNamee.Size = new System.Drawing.Size(152, 16);
            this.textBoxCreateInstitutionNamee.TabIndex = 1;
            this.textBoxCreateInstitutionNamee.Text = "";
            // 
            // labelCreateInstitutionCode
            // 
            this.labelCreateInstitutionCode.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateInstitutionCode.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateInstitutionCode.ForeColor = System.Drawing.Color.Black;
            this.labelCreateInstitutionCode.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateInstitutionCode.Location = new System.Drawing.Point(16, 32);
            this.labelCreateInstitutionCode.Name = "labelCreateInstitutionCode";
            this.labelCreateInstitutionCode.Size = new System.Drawing.Size(104, 16);
            this.labelCreateInstitutionCode.TabIndex = 6;
            this.labelCreateInstitutionCode.Text = "Institutionsnummer";
            // 
            // labelCreateInstitutionsName
            // 
            this.labelCreateInstitutionsName.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateInstitutionsName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateInstitutionsName.ForeColor = System.Drawing.Color.Black;
            this.labelCreateInstitutionsName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateInstitutionsName.Location = new System.Drawing.Point(16, 64);
            this.labelCreateInstitutionsName.Name = "labelCreateInstitutionsName";
            this.labelCreateInstitutionsName.Size = new System.Drawing.Size(88, 16);
            this.labelCreateInstitutionsName.TabIndex = 7;
            this.labelCreateInstitutionsName.Text = "Navn";
            // 
            // textBoxCreateInstitutionCode
            // 
            this.textBoxCreateInstitutionCode.AutoSize = false;
            this.textBoxCreateInstitutionCode.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCreateInstitutionCode.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
            this.textBoxCreateInstitutionCode.Location = new System.Drawing.Point(128, 32);
            this.textBoxCreateInstitutionCode.Name = "textBoxCreateInstitutionCode";
            this.textBoxCreateInstitutionCode.Size = new System.Drawing.Size(152, 16);
            this.textBoxCreateInstitutionCode.TabIndex = 0;
            this.textBoxCreateInstitutionCode.Text = "";
            // 
            // ctrlCreateInstitution
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.panelButtons);
            this.Controls.Add(this.groupBoxCreateInstitution);
            this.Name = "ctrlCreateInstitution";
            this.Size = new System.Drawing.Size(288, 192);
            this.panelButtons.ResumeLayout(false);
            this.groupBoxCreateInstitution.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion

        /// <summary>
        /// Passes the click on as Create; validating and storing happen in the subscriber.
        /// </summary>
        private void buttonCreateInstitutionSave_Click(object sender, System.EventArgs e)
        {
            this.Create(this, null);
        }

        /// <summary>
        /// Passes the click on as Cancel.
        /// </summary>
        private void buttonCreateInstitutionCancel_Click(object sender, System.EventArgs e)
        {
            this.Cancel(this, null);
        }

    }
}
