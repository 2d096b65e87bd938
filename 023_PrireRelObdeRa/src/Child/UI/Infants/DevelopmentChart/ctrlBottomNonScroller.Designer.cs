using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    partial class ctrlBottomNonScroller
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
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
            this.panelFiller = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelFiller.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelFiller
            // 
            this.panelFiller.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelFiller.BackColor2 = System.Drawing.Color.White;
            this.panelFiller.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelFiller.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelFiller.Controls.Add(this.buttonCancel);
            this.panelFiller.Controls.Add(this.buttonSave);
            this.panelFiller.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelFiller.Location = new System.Drawing.Point(0, 0);
            this.panelFiller.Name = "panelFiller";
            this.panelFiller.Size = new System.Drawing.Size(576, 32);
            this.panelFiller.TabIndex = 26;

            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonCancel.Location = new System.Drawing.Point(489, 6);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(80, 20);
            this.buttonCancel.TabIndex = 12;
            this.buttonCancel.Text = "&Annuller";
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(392, 7);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(88, 20);
            this.buttonSave.TabIndex = 11;
            this.buttonSave.Text = "&Gem";            // 
            // ctrlBottomNonScroller
            // 
            this.Controls.Add(this.panelFiller);
            this.Name = "ctrlBottomNonScroller";
            this.Size = new System.Drawing.Size(576, 32);
            this.panelFiller.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
        /// <summary>
        /// The panel holding the buttons.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Panel panelFiller;
        /// <summary>
        /// The cancel button.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Button buttonCancel;
        private PrireRel.ObdeRa.Controls.Button buttonSave;

    }
}
