using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM.ADBBSchema;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Child.UI.ADBBSchema
{
    public partial class ADBBSchemaQuestion
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private IContainer components;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Designer

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            errorProvider1 = new ErrorProvider(components);
            panelMassiveOddBehavior = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxMassiveOddBehavior = new PrireRel.ObdeRa.Controls.CheckBox();
            panelVeryOddBehavior = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxVeryOddBehavior = new PrireRel.ObdeRa.Controls.CheckBox();
            panelOddBehavior = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxOddBehavior = new PrireRel.ObdeRa.Controls.CheckBox();
            panelABitOddBehavior = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxABitOddBehavior = new PrireRel.ObdeRa.Controls.CheckBox();
            panelScore = new PrireRel.ObdeRa.Controls.Panel();
            textBoxScore = new PrireRel.ObdeRa.Controls.TextBox();
            panelNormal = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxNormal = new PrireRel.ObdeRa.Controls.CheckBox();
            panelTitle = new PrireRel.ObdeRa.Controls.Panel();
            labelValidation = new PrireRel.ObdeRa.Controls.Label();
            labelTitle = new PrireRel.ObdeRa.Controls.Label();
            guiWatcher1 = new GUIWatcher(components);
            ((System.ComponentModel.ISupportInitialize)(errorProvider1)).BeginInit();
            panelMassiveOddBehavior.SuspendLayout();
            panelVeryOddBehavior.SuspendLayout();
            panelOddBehavior.SuspendLayout();
            panelABitOddBehavior.SuspendLayout();
            panelScore.SuspendLayout();
            panelNormal.SuspendLayout();
            panelTitle.SuspendLayout();
            SuspendLayout();
            // 
            // errorProvider1
            // 
            errorProvider1.ContainerControl = this;
            // 
            // panelMassiveOddBehavior
            // 
            panelMassiveOddBehavior.Anchor = AnchorStyles.Right | AnchorStyles.Top;
            panelMassiveOddBehavior.BackColor = Color.Transparent;
            panelMassiveOddBehavior.BackColor2 = Color.White;
            panelMassiveOddBehavior.BorderColor = Color.FromArgb(89, 216, 128);
            panelMassiveOddBehavior.BorderStyle = BorderStyle.FixedSingle;
            panelMassiveOddBehavior.Controls.Add(checkBoxMassiveOddBehavior);
            panelMassiveOddBehavior.Location = new Point(560, 0);
            panelMassiveOddBehavior.Name = "panelMassiveOddBehavior";
            panelMassiveOddBehavior.Size = new Size(100, 35);
            panelMassiveOddBehavior.TabIndex = 13;
            // 
            // checkBoxMassiveOddBehavior
            // 
            checkBoxMassiveOddBehavior.BackColor = Color.Transparent;
            checkBoxMassiveOddBehavior.FlatStyle = FlatStyle.Flat;
            checkBoxMassiveOddBehavior.Font = new Font("Verdana", 7F);
            checkBoxMassiveOddBehavior.ForeColor = Color.FromArgb(0, 0, 0);
            checkBoxMassiveOddBehavior.ImeMode = ImeMode.NoControl;
            checkBoxMassiveOddBehavior.Location = new Point(44, 10);
            checkBoxMassiveOddBehavior.Name = "checkBoxMassiveOddBehavior";
            guiWatcher1.SetNotifyOnChange(checkBoxMassiveOddBehavior, true);
            checkBoxMassiveOddBehavior.Size = new Size(40, 16);
            checkBoxMassiveOddBehavior.TabIndex = 0;
            checkBoxMassiveOddBehavior.UseVisualStyleBackColor = false;
            checkBoxMassiveOddBehavior.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panelVeryOddBehavior
            // 
            panelVeryOddBehavior.Anchor = AnchorStyles.Right | AnchorStyles.Top;
            panelVeryOddBehavior.BackColor = Color.Transparent;
            panelVeryOddBehavior.BackColor2 = Color.White;
            panelVeryOddBehavior.BorderColor = Color.FromArgb(89, 216, 128);
            panelVeryOddBehavior.BorderStyle = BorderStyle.FixedSingle;
            panelVeryOddBehavior.Controls.Add(checkBoxVeryOddBehavior);
            panelVeryOddBehavior.Location = new Point(460, 0);
            panelVeryOddBehavior.Name = "panelVeryOddBehavior";
            panelVeryOddBehavior.Size = new Size(100, 35);
            panelVeryOddBehavior.TabIndex = 12;
            // 
            // checkBoxVeryOddBehavior
            // 
            checkBoxVeryOddBehavior.BackColor = Color.Transparent;
            checkBoxVeryOddBehavior.FlatStyle = FlatStyle.Flat;
            checkBoxVeryOddBehavior.Font = new Font("Verdana", 7F);
            checkBoxVeryOddBehavior.ForeColor = Color.FromArgb(0, 0, 0);
            checkBoxVeryOddBehavior.ImeMode = ImeMode.NoControl;
            checkBoxVeryOddBehavior.Location = new Point(44, 10);
            checkBoxVeryOddBehavior.Name = "checkBoxVeryOddBehavior";
            guiWatcher1.SetNotifyOnChange(checkBoxVeryOddBehavior, true);
            checkBoxVeryOddBehavior.Size = new Size(40, 16);
            checkBoxVeryOddBehavior.TabIndex = 0;
            checkBoxVeryOddBehavior.UseVisualStyleBackColor = false;
            checkBoxVeryOddBehavior.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panelOddBehavior
            // 
            panelOddBehavior.Anchor = AnchorStyles.Right | AnchorStyles.Top;
            panelOddBehavior.BackColor = Color.Transparent;
            panelOddBehavior.BackColor2 = Color.White;
            panelOddBehavior.BorderColor = Color.FromArgb(89, 216, 128);
            panelOddBehavior.BorderStyle = BorderStyle.FixedSingle;
            panelOddBehavior.Controls.Add(checkBoxOddBehavior);
            panelOddBehavior.Location = new Point(360, 0);
            panelOddBehavior.Name = "panelOddBehavior";
            panelOddBehavior.Size = new Size(100, 35);
            panelOddBehavior.TabIndex = 11;
            // 
            // checkBoxOddBehavior
            // 
            checkBoxOddBehavior.BackColor = Color.Transparent;
            checkBoxOddBehavior.FlatStyle = FlatStyle.Flat;
            checkBoxOddBehavior.Font = new Font("Verdana", 7F);
            checkBoxOddBehavior.ForeColor = Color.FromArgb(0, 0, 0);
            checkBoxOddBehavior.ImeMode = ImeMode.NoControl;
            checkBoxOddBehavior.Location = new Point(44, 10);
            checkBoxOddBehavior.Name = "checkBoxOddBehavior";
            guiWatcher1.SetNotifyOnChange(checkBoxOddBehavior, true);
            checkBoxOddBehavior.Size = new Size(40, 16);
            checkBoxOddBehavior.TabIndex = 0;
            checkBoxOddBehavior.UseVisualStyleBackColor = false;
            checkBoxOddBehavior.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panelABitOddBehavior
            // 
            panelABitOddBehavior.Anchor = AnchorStyles.Right | AnchorStyles.Top;
            panelABitOddBehavior.BackColor = Color.Transparent;
            panelABitOddBehavior.BackColor2 = Color.White;
            panelABitOddBehavior.BorderColor = Color.FromArgb(89, 216, 128);
            panelABitOddBehavior.BorderStyle = BorderStyle.FixedSingle;
            panelABitOddBehavior.Controls.Add(checkBoxABitOddBehavior);
            panelABitOddBehavior.Location = new Point(260, 0);
            panelABitOddBehavior.Name = "panelABitOddBehavior";
            panelABitOddBehavior.Size = new Size(100, 35);
            panelABitOddBehavior.TabIndex = 10;
            // 
            // checkBoxABitOddBehavior
            // 
            checkBoxABitOddBehavior.BackColor = Color.Transparent;
            checkBoxABitOddBehavior.FlatStyle = FlatStyle.Flat;
            checkBoxABitOddBehavior.Font = new Font("Verdana", 7F);
            checkBoxABitOddBehavior.ForeColor = Color.FromArgb(0, 0, 0);
            checkBoxABitOddBehavior.ImeMode = ImeMode.NoControl;
            checkBoxABitOddBehavior.Location = new Point(44, 10);
            checkBoxABitOddBehavior.Name = "checkBoxABitOddBehavior";
            guiWatcher1.SetNotifyOnChange(checkBoxABitOddBehavior, true);
            checkBoxABitOddBehavior.Size = new Size(40, 16);
            checkBoxABitOddBehavior.TabIndex = 0;
            checkBoxABitOddBehavior.UseVisualStyleBackColor = false;
            checkBoxABitOddBehavior.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panelScore
            // 
            panelScore.Anchor = AnchorStyles.Right | AnchorStyles.Top;
            panelScore.BackColor = Color.Transparent;
            panelScore.BackColor2 = Color.White;
            panelScore.BorderColor = Color.FromArgb(89, 216, 128);
            panelScore.BorderStyle = BorderStyle.FixedSingle;
            panelScore.Controls.Add(textBoxScore);
            panelScore.Location = new Point(660, 0);
            panelScore.Name = "panelScore";
            panelScore.Size = new Size(50, 35);
            panelScore.TabIndex = 14;
            // 
            // textBoxScore
            // 
            textBoxScore.Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top;
            textBoxScore.Enabled = false;
            textBoxScore.Font = new Font("Verdana", 7F);
            textBoxScore.ForeColor = Color.FromArgb(0, 0, 0);
            textBoxScore.Location = new Point(13, 8);
            textBoxScore.Name = "textBoxScore";
            textBoxScore.Size = new Size(25, 19);
            textBoxScore.TabIndex = 0;
            textBoxScore.TabStop = false;
            textBoxScore.TextAlign = HorizontalAlignment.Center;
            // 
            // panelNormal
            // 
            panelNormal.Anchor = AnchorStyles.Right | AnchorStyles.Top;
            panelNormal.BackColor = Color.Transparent;
            panelNormal.BackColor2 = Color.White;
            panelNormal.BorderColor = Color.FromArgb(89, 216, 128);
            panelNormal.BorderStyle = BorderStyle.FixedSingle;
            panelNormal.Controls.Add(labelValidation);
            panelNormal.Controls.Add(checkBoxNormal);
            panelNormal.Location = new Point(160, 0);
            panelNormal.Name = "panelNormal";
            panelNormal.Size = new Size(100, 35);
            panelNormal.TabIndex = 9;
            // 
            // checkBoxNormal
            // 
            checkBoxNormal.BackColor = Color.Transparent;
            checkBoxNormal.FlatStyle = FlatStyle.Flat;
            checkBoxNormal.Font = new Font("Verdana", 7F);
            checkBoxNormal.ForeColor = Color.FromArgb(0, 0, 0);
            checkBoxNormal.ImeMode = ImeMode.NoControl;
            checkBoxNormal.Location = new Point(44, 10);
            checkBoxNormal.Name = "checkBoxNormal";
            guiWatcher1.SetNotifyOnChange(checkBoxNormal, true);
            checkBoxNormal.Size = new Size(40, 16);
            checkBoxNormal.TabIndex = 0;
            checkBoxNormal.UseVisualStyleBackColor = false;
            checkBoxNormal.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panelTitle
            // 
            panelTitle.Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top;
            panelTitle.BackColor = Color.Transparent;
            panelTitle.BackColor2 = Color.White;
            panelTitle.BorderColor = Color.FromArgb(89, 216, 128);
            panelTitle.BorderStyle = BorderStyle.FixedSingle;
            panelTitle.Controls.Add(labelTitle);
            panelTitle.Location = new Point(0, 0);
            panelTitle.Name = "panelTitle";
            panelTitle.Size = new Size(160, 35);
            panelTitle.TabIndex = 8;
            // 
            // labelValidation
            // 
            labelValidation.Anchor = AnchorStyles.Right | AnchorStyles.Top;
            labelValidation.BackColor = Color.Transparent;
            labelValidation.Font = new Font("Verdana", 7F);
            labelValidation.ForeColor = Color.Black;
            labelValidation.ImeMode = ImeMode.NoControl;
            labelValidation.Location = new Point(6, 5);
            labelValidation.Name = "labelValidation";
            labelValidation.Size = new Size(10, 16);
            labelValidation.TabIndex = 17;
            labelValidation.Text = "A";
            // 
            // labelTitle
            // 
            labelTitle.Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top;
            labelTitle.BackColor = Color.Transparent;
            labelTitle.Font = new Font("Verdana", 7F);
            labelTitle.ForeColor = Color.FromArgb(85, 85, 85);
            labelTitle.ImeMode = ImeMode.NoControl;
            labelTitle.Location = new Point(2, 5);
            labelTitle.Name = "labelTitle";
            labelTitle.Size = new Size(156, 26);
            labelTitle.TabIndex = 0;
            // 
            // ADBBSchemaQuestion
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = Color.FromArgb(245, 251, 242);
            Controls.Add(panelMassiveOddBehavior);
            Controls.Add(panelVeryOddBehavior);
            Controls.Add(panelOddBehavior);
            Controls.Add(panelABitOddBehavior);
            Controls.Add(panelScore);
            Controls.Add(panelNormal);
            Controls.Add(panelTitle);
            Name = "ADBBSchemaQuestion";
            Size = new Size(710, 35);
            guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);
            ((System.ComponentModel.ISupportInitialize)(errorProvider1)).EndInit();
            panelMassiveOddBehavior.ResumeLayout(false);
            panelVeryOddBehavior.ResumeLayout(false);
            panelOddBehavior.ResumeLayout(false);
            panelABitOddBehavior.ResumeLayout(false);
            panelScore.ResumeLayout(false);
            panelScore.PerformLayout();
            panelNormal.ResumeLayout(false);
            panelTitle.ResumeLayout(false);
            ResumeLayout(false);
        }

        private ErrorProvider errorProvider1;
        private PrireRel.ObdeRa.Controls.Panel panelABitOddBehavior;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxABitOddBehavior;
        private PrireRel.ObdeRa.Controls.Panel panelScore;
        private PrireRel.ObdeRa.Controls.TextBox textBoxScore;
        private PrireRel.ObdeRa.Controls.Panel panelNormal;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNormal;
        private PrireRel.ObdeRa.Controls.Panel panelTitle;
        private PrireRel.ObdeRa.Controls.Label labelValidation;
        private PrireRel.ObdeRa.Controls.Label labelTitle;
        private PrireRel.ObdeRa.Controls.Panel panelOddBehavior;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxOddBehavior;
        private PrireRel.ObdeRa.Controls.Panel panelVeryOddBehavior;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxVeryOddBehavior;
        private PrireRel.ObdeRa.Controls.Panel panelMassiveOddBehavior;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMassiveOddBehavior;
        private GUIWatcher guiWatcher1;

        #endregion
    }
}
