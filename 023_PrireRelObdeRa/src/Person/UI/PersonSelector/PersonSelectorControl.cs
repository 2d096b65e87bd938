/*
 * A user control with three drop-down lists (local area, district and health visitor) and OK and
 * Cancel buttons. The control never fills the lists itself, so their items must be set from
 * outside through the internal fields. OK reads each list through SelectedId and raises Select
 * with the three ids, and Cancel raises Cancel with no data. Beyond its child controls the control
 * holds no state, so what follows either event is up to the subscriber.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Person.UI.PersonSelector
{
    /// <summary>
    /// Picks a health visitor: local area, district and person. OK hands the three ids on in
    /// SelectEventArgs; an entry left at the wildcard (index 0) is passed as null.
    /// </summary>
    public class PersonSelectorControl : System.Windows.Forms.UserControl
    {
        internal System.Windows.Forms.Label labelTitle;
        private PrireRel.ObdeRa.Controls.Label labelLocalArea;
        private PrireRel.ObdeRa.Controls.Label labelDistrict;
        private PrireRel.ObdeRa.Controls.Label labelHealthcarePerson;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDistrict;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxHealthcarePerson;
        internal PrireRel.ObdeRa.Controls.Button buttonOK;
        internal PrireRel.ObdeRa.Controls.Button buttonCancel;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// The new modifier hides the Select method inherited from Control, so on this type the
        /// name refers to this event.
        /// </summary>
        public new event EventHandler<SelectEventArgs> Select;
        public event EventHandler Cancel;

        public PersonSelectorControl()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Returns null when nothing is chosen (index -1), when the wildcard is chosen (index 0),
        /// or when there is no value. Otherwise it parses the value's text, so a value of 17 gives
        /// 17.
        /// </summary>
        private static int? SelectedId(PrireRel.ObdeRa.Controls.ComboBox comboBox)
        {
            if (comboBox.SelectedIndex > 0 && comboBox.SelectedValue != null)
                return int.Parse(comboBox.SelectedValue.ToString());
            return null;
        }

        private void buttonOK_Click(object sender, EventArgs e)
        {
            // The ids are passed in the order local area, district, health visitor, matching the
            // SelectEventArgs constructor by position.
            Select?.Invoke(this, new SelectEventArgs(SelectedId(comboBoxLocalArea), SelectedId(comboBoxDistrict), SelectedId(comboBoxHealthcarePerson)));
        }

        private void buttonCancel_Click(object sender, EventArgs e)
        {
            Cancel?.Invoke(this, EventArgs.Empty);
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
        private void InitializeComponent()
        {
            this.labelTitle = new System.Windows.Forms.Label();
            this.labelLocalArea = new PrireRel.ObdeRa.Controls.Label();
            this.labelDistrict = new PrireRel.ObdeRa.Controls.Label();
            this.labelHealthcarePerson = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxHealthcarePerson = new PrireRel.ObdeRa.Controls.ComboBox();
            this.buttonOK = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = Color.FromArgb(115, 204, 188);
            this.labelTitle.Dock = DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(320, 16);
            this.labelTitle.Text = "Vælg sundhedsplejerske";
            // 
            // labelLocalArea
            // 
            this.labelLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLocalArea.Location = new System.Drawing.Point(8, 35);
            this.labelLocalArea.Name = "labelLocalArea";
            this.labelLocalArea.Size = new System.Drawing.Size(96, 16);
            this.labelLocalArea.Text = "Lokalområde";
            // 
            // comboBoxLocalArea
            // 
            this.comboBoxLocalArea.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxLocalArea.Location = new System.Drawing.Point(112, 32);
            this.comboBoxLocalArea.Name = "comboBoxLocalArea";
            this.comboBoxLocalArea.Size = new System.Drawing.Size(192, 20);
            this.comboBoxLocalArea.TabIndex = 0;
            // 
            // labelDistrict
            // 
            this.labelDistrict.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelDistrict.Location = new System.Drawing.Point(8, 63);
            this.labelDistrict.Name = "labelDistrict";
            this.labelDistrict.Size = new System.Drawing.Size(96, 16);
            this.labelDistrict.Text = "Distrikt";
            // 
            // comboBoxDistrict
            // 
            this.comboBoxDistrict.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxDistrict.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDistrict.Location = new System.Drawing.Point(112, 60);
            this.comboBoxDistrict.Name = "comboBoxDistrict";
            this.comboBoxDistrict.Size = new System.Drawing.Size(192, 20);
            this.comboBoxDistrict.TabIndex = 1;
            // 
            // labelHealthcarePerson
            // 
            this.labelHealthcarePerson.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelHealthcarePerson.Location = new System.Drawing.Point(8, 91);
            this.labelHealthcarePerson.Name = "labelHealthcarePerson";
            this.labelHealthcarePerson.Size = new System.Drawing.Size(96, 16);
            this.labelHealthcarePerson.Text = "Sundhedsplejerske";
            // 
            // comboBoxHealthcarePerson
            // 
            this.comboBoxHealthcarePerson.DropDownStyle = ComboBoxStyle.DropDownList;
            this.comboBoxHealthcarePerson.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxHealthcarePerson.Location = new System.Drawing.Point(112, 88);
            this.comboBoxHealthcarePerson.Name = "comboBoxHealthcarePerson";
            this.comboBoxHealthcarePerson.Size = new System.Drawing.Size(192, 20);
            this.comboBoxHealthcarePerson.TabIndex = 2;
            // 
            // buttonOK
            // 
            this.buttonOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonOK.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonOK.Location = new System.Drawing.Point(168, 124);
            this.buttonOK.Name = "buttonOK";
            this.buttonOK.Size = new System.Drawing.Size(64, 20);
            this.buttonOK.TabIndex = 3;
            this.buttonOK.Text = "&OK";
            this.buttonOK.UseVisualStyleBackColor = false;
            this.buttonOK.Click += new System.EventHandler(this.buttonOK_Click);
            // 
            // buttonCancel
            // 
            this.buttonCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            this.buttonCancel.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonCancel.Location = new System.Drawing.Point(240, 124);
            this.buttonCancel.Name = "buttonCancel";
            this.buttonCancel.Size = new System.Drawing.Size(64, 20);
            this.buttonCancel.TabIndex = 4;
            this.buttonCancel.Text = "&Annuller";
            this.buttonCancel.UseVisualStyleBackColor = false;
            this.buttonCancel.Click += new System.EventHandler(this.buttonCancel_Click);
            // 
            // PersonSelectorControl
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.labelLocalArea);
            this.Controls.Add(this.comboBoxLocalArea);
            this.Controls.Add(this.labelDistrict);
            this.Controls.Add(this.comboBoxDistrict);
            this.Controls.Add(this.labelHealthcarePerson);
            this.Controls.Add(this.comboBoxHealthcarePerson);
            this.Controls.Add(this.buttonOK);
            this.Controls.Add(this.buttonCancel);
            this.Controls.Add(this.labelTitle);
            this.Name = "PersonSelectorControl";
            this.Size = new System.Drawing.Size(320, 152);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
