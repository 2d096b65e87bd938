using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Invoice.UI.PatientDataCard
{
    public class ctrlOpenDataCard : UserControl
    {
        private PrireRel.Controls.Label label2;
        private PrireRel.Controls.Label label1;
        internal PrireRel.Controls.TextBox textBoxCPR;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        internal PrireRel.Controls.Button buttonOpen;
        internal PrireRel.Controls.Button buttonCancel;

        public event EventHandler ValidStateChanged;

        private IContainer components;

        public ctrlOpenDataCard()
        {
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            components = new Container();
            label2 = new PrireRel.Controls.Label();
            label1 = new PrireRel.Controls.Label();
            textBoxCPR = new PrireRel.Controls.TextBox();
            guiValidator1 = new PrireRel.Controls.GUIValidator(components);
            buttonOpen = new PrireRel.Controls.Button();
            buttonCancel = new PrireRel.Controls.Button();
            SuspendLayout();
            //
            // label2
            //
            label2.BackColor = Color.Transparent;
            label2.ForeColor = Color.FromArgb(85, 85, 85);
            label2.Location = new Point(36, 46);
            label2.Name = "label2";
            label2.Size = new Size(44, 20);
            label2.TabIndex = 1;
            label2.Text = "CPR nr.";
            //
            // label1
            //
            label1.BackColor = Color.Transparent;
            label1.ForeColor = Color.FromArgb(85, 85, 85);
            label1.Location = new Point(8, 8);
            label1.Name = "label1";
            label1.Size = new Size(232, 24);
            label1.TabIndex = 0;
            label1.Text = "Angiv et unikt CPR nr. og tryk OK for at åbne";
            //
            // textBoxCPR
            //
            textBoxCPR.Font = new Font("Verdana", 8F);
            textBoxCPR.ForeColor = Color.FromArgb(0, 0, 0);
            guiValidator1.SetHandleTextChanged(textBoxCPR, true);
            guiValidator1.SetIsCPR(textBoxCPR, true);
            textBoxCPR.Location = new Point(92, 46);
            textBoxCPR.MaxLength = 11;
            textBoxCPR.Name = "textBoxCPR";
            textBoxCPR.Size = new Size(148, 20);
            textBoxCPR.TabIndex = 2;
            textBoxCPR.Text = "";
            textBoxCPR.TextChanged += new EventHandler(textBoxCPR_TextChanged);
            //
            // guiValidator1
            //
            guiValidator1.CurrentState = true;
            guiValidator1.SetFocusOnError = false;
            //
            // buttonOpen
            //
            buttonOpen.BackColor = Color.FromArgb(231, 243, 255);
            buttonOpen.DialogResult = DialogResult.None;
            buttonOpen.Location = new Point(72, 88);
            buttonOpen.Name = "buttonOpen";
            buttonOpen.Size = new Size(80, 20);
            buttonOpen.TabIndex = 3;
            buttonOpen.Text = "&Åbn";
            //
            // buttonCancel
            //
            buttonCancel.BackColor = Color.FromArgb(231, 243, 255);
            buttonCancel.DialogResult = DialogResult.None;
            buttonCancel.Location = new Point(160, 88);
            buttonCancel.Name = "buttonCancel";
            buttonCancel.Size = new Size(80, 20);
            buttonCancel.TabIndex = 4;
            buttonCancel.Text = "&Annuller";
            //
            // ctrlOpenDataCard
            //
            BackColor = Color.FromArgb(242, 248, 253);
            this.Controls.Add(buttonCancel);
            this.Controls.Add(buttonOpen);
            this.Controls.Add(label2);
            this.Controls.Add(label1);
            this.Controls.Add(textBoxCPR);
            Name = "ctrlOpenDataCard";
            Size = new Size(250, 120);
            Load += new EventHandler(ctrlCPRSearch_Load);
            ResumeLayout(false);
        }

        private void guiValidator1_StatusChanged(Object sender, EventArgs e)
        {
            if (ValidStateChanged != null)
            {
                ValidStateChanged(this, e);
            }
        }

        private void textBoxCPR_TextChanged(Object sender, EventArgs e)
        {
            if (ValidStateChanged != null)
            {
                ValidStateChanged(this, e);
            }
        }

        private void ctrlCPRSearch_Load(Object sender, EventArgs e)
        {
            textBoxCPR.Focus();
        }

        public string CPRnr
        {
            get
            {
                string cprNr = textBoxCPR.Text;
                return cprNr;
            }
        }
    }
}
