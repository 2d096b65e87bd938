/*
 * Shows a modal dialog that asks for one value per report parameter and returns them as name/value
 * pairs. The constructor adds a label and an input control for each parameter, choosing the
 * control by DataType and keeping the source parameter in the control's Tag. On save,
 * ButtonSave_Click reads each non-label control back through that Tag, formats its value as a
 * literal and appends it to Result before closing with OK. The validator's state decides whether
 * Save is enabled.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.CybeTor.Controls;

namespace PrireRel.CybeTor.Statistics
{
    /// <summary>
    /// Summary description for ReportParametersForm.
    /// </summary>
    public class ReportParametersForm : FormSuper
    {
        private System.ComponentModel.IContainer components;
        internal PrireRel.Controls.Button ButtonClose;
        internal PrireRel.Controls.Button ButtonSave;
        private PrireRel.Controls.GroupBox groupBox1;
        private PrireRel.Controls.GUIValidator guiValidator1;

        /// <summary>
        /// Only ButtonSave_Click fills this list, with one entry per input control; nothing clears
        /// it before adding.
        /// </summary>
        public List<ReportParameter> Result = new List<ReportParameter>();

        public ReportParametersForm(List<RenmenoCare.Api.Client.Model.ReportParameter> reportParameters, string reportName)
        {
            this.InitializeComponent();
            // The height grows 30 pixels per parameter plus 110, so 3 parameters give 581 by 200.
            this.Size = new Size(581, reportParameters.Count * 30 + 110);
            this.groupBox1.Text = reportName;

            for (int i = 0; i < reportParameters.Count; i++)
            {
                // Rows sit 30 pixels apart starting at 30, and the label shows the name, type and
                // any maximum length, e.g. "Code (varchar(20))".
                groupBox1.Controls.Add(new PrireRel.Controls.Label { Text = reportParameters[i].Name + " (" + reportParameters[i].DataType + this.getMaximumLengghtLabel(reportParameters[i].MaximumLength) + ")", Left = 10, Top = i * 30 + 30, Width = 200 });

                switch (reportParameters[i].DataType)
                {
                    case "datetime":
                        groupBox1.Controls.Add(new PrireRel.Controls.DateTimePicker() { Tag = reportParameters[i], Left = 250, Top = i * 30 + 30, Width = 300 });
                        break;

                    case "bit":
                        groupBox1.Controls.Add(new PrireRel.Controls.CheckBox() { Tag = reportParameters[i], Left = 250, Top = i * 30 + 30, Width = 300 });
                        break;

                    // Int fields get no MaxLength; the validator flags non-numeric text instead,
                    // and that drives whether Save is enabled.
                    case "int":
                        var textBoxInt = new PrireRel.Controls.TextBox { Tag = reportParameters[i], Left = 250, Top = i * 30 + 30, Width = 300 };
                        this.guiValidator1.SetIsNumber(textBoxInt, true);
                        groupBox1.Controls.Add(textBoxInt);
                        break;

                    // Any other type falls back to a text box whose MaxLength comes from
                    // MaximumLength, or 256 when none is given; int.Parse throws if the length is
                    // not numeric.
                    default:
                        groupBox1.Controls.Add(new PrireRel.Controls.TextBox
                        {
                            Tag = reportParameters[i],
                            Left = 250,
                            Top = i * 30 + 30,
                            Width = 300,
                            MaxLength = (!string.IsNullOrEmpty(reportParameters[i].MaximumLength)) ? int.Parse(reportParameters[i].MaximumLength) : 256
                        });
                        break;
                }
            }
        }

        /// <summary>
        /// Returns the length wrapped in parentheses, or an empty string so that the label leaves
        /// it out.
        /// </summary>
        private string getMaximumLengghtLabel(string maximumLenght)
        {
            if (!string.IsNullOrEmpty(maximumLenght))
            {
                return "(" + maximumLenght + ")";
            }
            else
            {
                return string.Empty;
            }
        }

        private void ButtonSave_Click(object sender, EventArgs e)
        {
            // Controls are visited in the order they were added, so Result follows the parameter
            // order; labels are skipped because they carry no Tag.
            foreach (Control control in groupBox1.Controls)
            {
                if (control is PrireRel.Controls.Label)
                {
                    continue;
                }

                var reportParameter = control.Tag as RenmenoCare.Api.Client.Model.ReportParameter;
                string value;
                switch (reportParameter.DataType)
                {
                    case "datetime":
                        // Dates are quoted and use the current culture's short date format.
                        value = "'" + ((PrireRel.Controls.DateTimePicker)control).Value.ToShortDateString() + "'";
                        break;

                    case "bit":
                        // Booleans become True or False without quotes.
                        value = ((PrireRel.Controls.CheckBox)control).Checked.ToString();
                        break;

                    case "int":
                        // Int text is passed on raw and unquoted, relying on the validator to keep
                        // it numeric.
                        value = ((PrireRel.Controls.TextBox)control).Text;
                        break;

                    default:
                        // Other text is quoted, with each embedded single quote doubled, so it's
                        // becomes 'it''s'.
                        value = "'" + ((PrireRel.Controls.TextBox)control).Text.Replace("'", "''") + "'";
                        break;
                }
                this.Result.Add(new ReportParameter { Name = reportParameter.Name, Value = value });
            }

            // Setting OK closes the modal dialog, and the caller can then read Result.
            this.DialogResult = DialogResult.OK;
        }

        private void guiValidator1_StatusChanged(object sender, EventArgs e)
        {
            // Copies the validator's CurrentState onto Save, so invalid numeric input blocks
            // saving.
            this.ButtonSave.Enabled = ((PrireRel.Controls.GUIValidator)sender).CurrentState;
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (this.components != null)
                {
                    this.components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.ButtonClose = new PrireRel.Controls.Button();
            this.ButtonSave = new PrireRel.Controls.Button();
            this.groupBox1 = new PrireRel.Controls.GroupBox();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.SuspendLayout();
            // 
            // ButtonClose
            // 
            this.ButtonClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonClose.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.ButtonClose.Location = new System.Drawing.Point(478, 395);
            this.ButtonClose.Name = "ButtonClose";
            this.ButtonClose.Size = new System.Drawing.Size(98, 20);
            this.ButtonClose.TabIndex = 100;
            this.ButtonClose.Text = "&Annuler";
            this.ButtonClose.UseVisualStyleBackColor = false;
            // 
            // ButtonSave
            // 
            this.ButtonSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(231)))), ((int)(((byte)(243)))), ((int)(((byte)(255)))));
            this.ButtonSave.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.ButtonSave.Location = new System.Drawing.Point(378, 395);
            this.ButtonSave.Name = "ButtonSave";
            this.ButtonSave.Size = new System.Drawing.Size(96, 20);
            this.ButtonSave.TabIndex = 99;
            this.ButtonSave.Text = "&Gem";
            this.ButtonSave.UseVisualStyleBackColor = false;
            this.ButtonSave.Click += new System.EventHandler(this.ButtonSave_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBox1.AutoSize = true;
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(581, 389);
            this.groupBox1.TabIndex = 101;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "groupBox1";
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            this.guiValidator1.StatusChanged += new System.EventHandler(this.guiValidator1_StatusChanged);
            // 
            // ReportParametersForm
            // 
            this.AcceptButton = this.ButtonSave;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.ButtonClose;
            this.ClientSize = new System.Drawing.Size(581, 419);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.ButtonClose);
            this.Controls.Add(this.ButtonSave);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "ReportParametersForm";
            this.ShowInTaskbar = false;
            this.Text = "Statistik";
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
