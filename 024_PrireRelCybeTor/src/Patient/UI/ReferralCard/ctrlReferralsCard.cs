/*
 * Lays out a designer-built card with a group box filling the space above a bottom-docked strip.
 * The group box holds panelM610 and the strip holds buttonLUK. Both of these are internal, so
 * ReferralsCardUIP can use panelM610 as the view port for a launched function and attach its own
 * Click handler to the button.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Patient.UI.ReferralCard
{
    public class ctrlReferralsCard : System.Windows.Forms.UserControl
    {
        private PrireRel.Controls.Panel panelBottom;
        internal PrireRel.Controls.Button buttonLUK;
        internal PrireRel.Controls.Panel panelM610;
        private PrireRel.Controls.GroupBox groupBox610;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public ctrlReferralsCard()
        {
            //
            // Required for Windows.Forms Class Composition Designer support
            //
            InitializeComponent();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components stays null unless the designer adds container-managed components, so the
            // check skips disposal then; base.Dispose runs in every case.
            if (disposing && components != null)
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
            this.panelM610 = new PrireRel.Controls.Panel();
            this.groupBox610 = new PrireRel.Controls.GroupBox();
            this.panelBottom = new PrireRel.Controls.Panel();
            this.buttonLUK = new PrireRel.Controls.Button();
            this.groupBox610.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelM610
            // 
            this.panelM610.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelM610.Location = new System.Drawing.Point(4, 19);
            this.panelM610.Name = "panelM610";
            this.panelM610.Size = new System.Drawing.Size(872, 321);
            this.panelM610.TabIndex = 0;
            // 
            // groupBox610
            // 
            this.groupBox610.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox610.Controls.Add(this.panelM610);
            this.groupBox610.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBox610.Location = new System.Drawing.Point(0, 2);
            this.groupBox610.Name = "groupBox610";
            this.groupBox610.Size = new System.Drawing.Size(880, 346);
            this.groupBox610.TabIndex = 1;
            this.groupBox610.TabStop = false;
            this.groupBox610.Text = "&Henvisninger";
            // 
            // panelBottom
            // 
            this.panelBottom.Controls.Add(this.buttonLUK);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 348);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(880, 36);
            this.panelBottom.TabIndex = 2;
            // 
            // buttonLUK
            // 
            this.buttonLUK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonLUK.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.buttonLUK.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonLUK.Location = new System.Drawing.Point(766, 8);
            this.buttonLUK.Name = "buttonLUK";
            this.buttonLUK.Size = new System.Drawing.Size(82, 20);
            this.buttonLUK.TabIndex = 0;
            this.buttonLUK.Text = "&Luk";
            // 
            // ctrlReferralsCard
            // 
            this.Controls.Add(this.groupBox610);
            this.Controls.Add(this.panelBottom);
            this.DockPadding.Top = 2;
            this.Name = "ctrlReferralsCard";
            this.Size = new System.Drawing.Size(880, 384);
            this.groupBox610.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
