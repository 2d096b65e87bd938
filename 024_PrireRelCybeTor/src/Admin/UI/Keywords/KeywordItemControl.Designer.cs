#region

using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using Button = PrireRel.Controls.Button;
using Label = PrireRel.Controls.Label;
using TextBox = PrireRel.Controls.TextBox;

#endregion

namespace PrireRel.CybeTor.Admin.UI.Keywords
{
    public class KeywordItemControl : UserControl
    {
        public KeywordItemControl()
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

        #region Windows Form Designer generated code

        /// <summary>
        ///     Required method for Designer support - do not modify
        ///     the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            buttonHourCalculator = new Button();
            textBoxSortOrder = new TextBox();
            textBoxValue = new TextBox();
            textBoxText = new TextBox();
            label5 = new Label();
            label3 = new Label();
            label4 = new Label();
            SuspendLayout();
            // 
            // buttonHourCalculator
            // 
            buttonHourCalculator.BackColor = Color.FromArgb(231, 243, 255);
            buttonHourCalculator.DialogResult = DialogResult.None;
            buttonHourCalculator.ImeMode = ImeMode.NoControl;
            buttonHourCalculator.Location = new Point(538, 42);
            buttonHourCalculator.Name = "buttonHourCalculator";
            buttonHourCalculator.Size = new Size(63, 20);
            buttonHourCalculator.TabIndex = 14;
            buttonHourCalculator.Text = "&Beregn";
            buttonHourCalculator.UseVisualStyleBackColor = false;
            // 
            // textBoxSortOrder
            // 
            textBoxSortOrder.Font = new Font("Verdana", 8F);
            textBoxSortOrder.ForeColor = Color.FromArgb(0, 0, 0);
            textBoxSortOrder.Location = new Point(132, 74);
            textBoxSortOrder.Name = "textBoxSortOrder";
            textBoxSortOrder.Size = new Size(96, 20);
            textBoxSortOrder.TabIndex = 13;
            // 
            // textBoxValue
            // 
            textBoxValue.Font = new Font("Verdana", 8F);
            textBoxValue.ForeColor = Color.FromArgb(0, 0, 0);
            textBoxValue.Location = new Point(132, 42);
            textBoxValue.Name = "textBoxValue";
            textBoxValue.Size = new Size(392, 20);
            textBoxValue.TabIndex = 11;
            // 
            // textBoxText
            // 
            textBoxText.Font = new Font("Verdana", 8F);
            textBoxText.ForeColor = Color.FromArgb(0, 0, 0);
            textBoxText.Location = new Point(132, 10);
            textBoxText.Name = "textBoxText";
            textBoxText.Size = new Size(392, 20);
            textBoxText.TabIndex = 9;
            // 
            // label5
            // 
            label5.BackColor = Color.Transparent;
            label5.ForeColor = Color.FromArgb(85, 85, 85);
            label5.ImeMode = ImeMode.NoControl;
            label5.Location = new Point(12, 74);
            label5.Name = "label5";
            label5.Size = new Size(100, 23);
            label5.TabIndex = 12;
            label5.Text = "Sortering";
            // 
            // label3
            // 
            label3.BackColor = Color.Transparent;
            label3.ForeColor = Color.FromArgb(85, 85, 85);
            label3.ImeMode = ImeMode.NoControl;
            label3.Location = new Point(12, 10);
            label3.Name = "label3";
            label3.Size = new Size(100, 23);
            label3.TabIndex = 8;
            label3.Text = "Tekst";
            // 
            // label4
            // 
            label4.BackColor = Color.Transparent;
            label4.ForeColor = Color.FromArgb(85, 85, 85);
            label4.ImeMode = ImeMode.NoControl;
            label4.Location = new Point(12, 42);
            label4.Name = "label4";
            label4.Size = new Size(100, 23);
            label4.TabIndex = 10;
            label4.Text = "Værdi";
            // 
            // KeywordItemControl
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = Color.FromArgb(242, 248, 253);
            Controls.Add(buttonHourCalculator);
            Controls.Add(textBoxSortOrder);
            Controls.Add(textBoxValue);
            Controls.Add(textBoxText);
            Controls.Add(label5);
            Controls.Add(label3);
            Controls.Add(label4);
            Name = "KeywordItemControl";
            Size = new Size(616, 135);
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private IContainer components;
        internal Button buttonHourCalculator;
        internal TextBox textBoxSortOrder;
        internal TextBox textBoxValue;
        internal TextBox textBoxText;
        private Label label5;
        private Label label3;
        private Label label4;
    }
}
