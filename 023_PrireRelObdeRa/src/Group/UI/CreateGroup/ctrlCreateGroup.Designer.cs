using System;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Group.UI.CreateGroup
{
    public class ctrlCreateGroup : System.Windows.Forms.UserControl
    {
        internal System.Windows.Forms.Panel panelButtons;
        public PrireRel.ObdeRa.Controls.Button buttonCreateGroupeSave;
        public PrireRel.ObdeRa.Controls.Button buttonCreateGroupeCancel;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxCreateGroupe;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxCreateGroupeHealthVisitor;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxCreateGroupType;
        internal PrireRel.ObdeRa.Controls.Label labelCreateGroupeHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label labelCreateGroupeType;
        public PrireRel.ObdeRa.Controls.TextBox textBoxCreateGroupeNamee;
        internal PrireRel.ObdeRa.Controls.Label labelCreateGroupeId;
        internal PrireRel.ObdeRa.Controls.Label labelCreateGroupeName;
        public PrireRel.ObdeRa.Controls.TextBox textBoxId;

        public event EventHandler Create;

        public event EventHandler Cancel;



        private System.ComponentModel.Container components;


	public ctrlCreateGroup()
	{
		InitializeComponent();

        

	}
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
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
            this.panelButtons = new System.Windows.Forms.Panel();
            this.buttonCreateGroupeSave = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCreateGroupeCancel = new PrireRel.ObdeRa.Controls.Button();
            this.groupBoxCreateGroupe = new PrireRel.ObdeRa.Controls.GroupBox();
            this.ComboBoxCreateGroupeHealthVisitor = new PrireRel.ObdeRa.Controls.ComboBox();
            this.ComboBoxCreateGroupType = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelCreateGroupeHealthVisitor = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateGroupeType = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxCreateGroupeNamee = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelCreateGroupeId = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateGroupeName = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxId = new PrireRel.ObdeRa.Controls.TextBox();
            this.panelButtons.SuspendLayout();
            this.groupBoxCreateGroupe.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelButtons
            // 
            this.panelButtons.BackColor = System.Drawing.Color.White;
            this.panelButtons.Controls.Add(this.buttonCreateGroupeSave);
            this.panelButtons.Controls.Add(this.buttonCreateGroupeCancel);
            this.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelButtons.Location = new System.Drawing.Point(0, 174);
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new System.Drawing.Size(284, 44);
            this.panelButtons.TabIndex = 14;
            // 
            // buttonCreateGroupeSave
            // 
            this.buttonCreateGroupeSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateGroupeSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateGroupeSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateGroupeSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateGroupeSave.Location = new System.Drawing.Point(108, 12);
            this.buttonCreateGroupeSave.Name = "buttonCreateGroupeSave";
            this.buttonCreateGroupeSave.Size = new System.Drawing.Size(80, 20);
            this.buttonCreateGroupeSave.TabIndex = 5;
            this.buttonCreateGroupeSave.Text = "&Gem";
            this.buttonCreateGroupeSave.Click += new System.EventHandler(this.buttonCreateGroupeSave_Click);
            // 
            // buttonCreateGroupeCancel
            // 
            this.buttonCreateGroupeCancel.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonCreateGroupeCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCreateGroupeCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCreateGroupeCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCreateGroupeCancel.Location = new System.Drawing.Point(196, 12);
            this.buttonCreateGroupeCancel.Name = "buttonCreateGroupeCancel";
            this.buttonCreateGroupeCancel.Size = new System.Drawing.Size(80, 20);
            this.buttonCreateGroupeCancel.TabIndex = 6;
            this.buttonCreateGroupeCancel.Text = "&Annuller";
            this.buttonCreateGroupeCancel.Click += new System.EventHandler(this.buttonCreateGroupeCancel_Click);
            // 
            // groupBoxCreateGroupe
            // 
            this.groupBoxCreateGroupe.BackColor = System.Drawing.Color.Red;
            this.groupBoxCreateGroupe.Controls.Add(this.ComboBoxCreateGroupeHealthVisitor);
            this.groupBoxCreateGroupe.Controls.Add(this.ComboBoxCreateGroupType);
            this.groupBoxCreateGroupe.Controls.Add(this.labelCreateGroupeHealthVisitor);
            this.groupBoxCreateGroupe.Controls.Add(this.labelCreateGroupeType);
            this.groupBoxCreateGroupe.Controls.Add(this.textBoxCreateGroupeNamee);
            this.groupBoxCreateGroupe.Controls.Add(this.labelCreateGroupeId);
            this.groupBoxCreateGroupe.Controls.Add(this.labelCreateGroupeName);
            this.groupBoxCreateGroupe.Controls.Add(this.textBoxId);
            this.groupBoxCreateGroupe.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxCreateGroupe.Location = new System.Drawing.Point(0, 0);
            this.groupBoxCreateGroupe.Name = "groupBoxCreateGroupe";
            this.groupBoxCreateGroupe.Size = new System.Drawing.Size(284, 218);
            this.groupBoxCreateGroupe.TabIndex = 13;
            this.groupBoxCreateGroupe.TabStop = false;
            this.groupBoxCreateGroupe.Text = "Opret gruppe";
            // 
            // ComboBoxCreateGroupeHealthVisitor
            // 
            this.ComboBoxCreateGroupeHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxCreateGroupeHealthVisitor.ItemHeight = 12;
            this.ComboBoxCreateGroupeHealthVisitor.Location = new System.Drawing.Point(120, 128);
            this.ComboBoxCreateGroupeHealthVisitor.Name = "ComboBoxCreateGroupeHealthVisitor";
            this.ComboBoxCreateGroupeHealthVisitor.Size = new System.Drawing.Size(152, 16);
            this.ComboBoxCreateGroupeHealthVisitor.TabIndex = 4;
            // 
            // ComboBoxCreateGroupType
            // 
            this.ComboBoxCreateGroupType.Font = new System.Drawing.Font("Verdana", 7F);
            this.ComboBoxCreateGroupType.ItemHeight = 12;
            this.ComboBoxCreateGroupType.Location = new System.Drawing.Point(120, 96);
            this.ComboBoxCreateGroupType.Name = "ComboBoxCreateGroupType";
            this.ComboBoxCreateGroupType.Size = new System.Drawing.Size(152, 16);
            this.ComboBoxCreateGroupType.TabIndex = 3;
            // 
            // labelCreateGroupeHealthVisitor
            // 
            this.labelCreateGroupeHealthVisitor.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateGroupeHealthVisitor.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateGroupeHealthVisitor.ForeColor = System.Drawing.Color.Black;
            this.labelCreateGroupeHealthVisitor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateGroupeHealthVisitor.Location = new System.Drawing.Point(16, 128);
            this.labelCreateGroupeHealthVisitor.Name = "labelCreateGroupeHealthVisitor";
            this.labelCreateGroupeHealthVisitor.Size = new System.Drawing.Size(88, 16);
            this.labelCreateGroupeHealthVisitor.TabIndex = 9;
            this.labelCreateGroupeHealthVisitor.Text = "Fagperson";
            // 
            // labelCreateGroupeType
            // 
            this.labelCreateGroupeType.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateGroupeType.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateGroupeType.ForeColor = System.Drawing.Color.Black;
            this.labelCreateGroupeType.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateGroupeType.Location = new System.Drawing.Point(16, 96);
            this.labelCreateGroupeType.Name = "labelCreateGroupeType";
            this.labelCreateGroupeType.Size = new System.Drawing.Size(88, 16);
            this.labelCreateGroupeType.TabIndex = 8;
            this.labelCreateGroupeType.Text = "Type";
            // 
            // textBoxCreateGroupeNamee
            // 
            this.textBoxCreateGroupeNamee.AutoSize = false;
            this.textBoxCreateGroupeNamee.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxCreateGroupeNamee.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxCreateGroupeNamee.Location = new System.Drawing.Point(120, 64);
            this.textBoxCreateGroupeNamee.Name = "textBoxCreateGroupeNamee";
            this.textBoxCreateGroupeNamee.Size = new System.Drawing.Size(152, 16);
            this.textBoxCreateGroupeNamee.TabIndex = 1;
            this.textBoxCreateGroupeNamee.Text = "";
            // 
            // labelCreateGroupeId
            // 
            this.labelCreateGroupeId.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateGroupeId.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateGroupeId.ForeColor = System.Drawing.Color.Black;
            this.labelCreateGroupeId.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateGroupeId.Location = new System.Drawing.Point(16, 32);
            this.labelCreateGroupeId.Name = "labelCreateGroupeId";
            this.labelCreateGroupeId.Size = new System.Drawing.Size(88, 16);
            this.labelCreateGroupeId.TabIndex = 6;
            this.labelCreateGroupeId.Text = "ID nr.";
            // 
            // labelCreateGroupeName
            // 
            this.labelCreateGroupeName.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateGroupeName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateGroupeName.ForeColor = System.Drawing.Color.Black;
            this.labelCreateGroupeName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateGroupeName.Location = new System.Drawing.Point(16, 64);
            this.labelCreateGroupeName.Name = "labelCreateGroupeName";
            this.labelCreateGroupeName.Size = new System.Drawing.Size(88, 16);
            this.labelCreateGroupeName.TabIndex = 7;
            this.labelCreateGroupeName.Text = "Navn";
            // 
            // textBoxId
            // 
            this.textBoxId.AutoSize = false;
            this.textBoxId.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxId.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxId.Location = new System.Drawing.Point(120, 32);
            this.textBoxId.Name = "textBoxId";
            this.textBoxId.Size = new System.Drawing.Size(152, 16);
            this.textBoxId.TabIndex = 0;
            this.textBoxId.Text = "";
            // 
            // ctrlCreateGroup
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.panelButtons);
            this.Controls.Add(this.groupBoxCreateGroupe);
            this.Name = "ctrlCreateGroup";
            this.Size = new System.Drawing.Size(284, 218);
            this.panelButtons.ResumeLayout(false);
            this.groupBoxCreateGroupe.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion

        #region Event Handlers Code
        private void buttonCreateGroupeSave_Click(object sender, System.EventArgs e)
        {
            this.Create(this, null);
        }

        private void buttonCreateGroupeCancel_Click(object sender, EventArgs e)
        {
            this.Cancel(this, null);
        }
        #endregion

    }
}
