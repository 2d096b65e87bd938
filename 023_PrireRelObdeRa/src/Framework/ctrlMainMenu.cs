/*
 * Builds a menu column from a fixed title strip docked at the top and a filled background panel,
 * into which addButton stacks buttons downward. Each added button is placed 10 pixels below the
 * last child of the background panel, and the control's own height is recalculated so it just fits
 * the newest button.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// Summary description for ctrlMainMenu.
    /// </summary>
    public class ctrlMainMenu : System.Windows.Forms.UserControl
    {
        internal PrireRel.ObdeRa.Controls.Panel PanelMenuBackground;
        internal PrireRel.ObdeRa.Controls.Panel PanelMenuTitleBackground;
        internal System.Windows.Forms.Label LabelMenuTitle;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public ctrlMainMenu()
        {
            InitializeComponent();
            // Removes anything the designer put in the background panel, so addButton's stacking
            // starts from an empty list.
            PanelMenuBackground.Controls.Clear();
        }

        /// <summary>
        /// Add a menu item to the menu control
        /// </summary>
        public PrireRel.ObdeRa.Controls.Button addButton(string text)
        {
            int top = 10;
            PrireRel.ObdeRa.Controls.Button button;

            button = new PrireRel.ObdeRa.Controls.Button();
            // Only the left offset of 8 survives, because Top is reassigned below.
            button.Location = new Point(8, 324);
            button.Size = new Size(94, 20);
            button.TabStop = false;
            button.Text = text.Replace("&", "");
            if (PanelMenuBackground.Controls.Count == 0)
                button.Top = top;
            else
                button.Top = PanelMenuBackground.Controls[PanelMenuBackground.Controls.Count - 1].Top + PanelMenuBackground.Controls[PanelMenuBackground.Controls.Count - 1].Height + top;
            PanelMenuBackground.Controls.Add(button);

            // For the second button this gives 24 for the title + 40 + 20 + 10 = 94.
            Height = PanelMenuTitleBackground.Height + button.Top + button.Height + top;

            return button;
        }



        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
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
            this.PanelMenuBackground = new PrireRel.ObdeRa.Controls.Panel();
            this.PanelMenuTitleBackground = new PrireRel.ObdeRa.Controls.Panel();
            this.LabelMenuTitle = new System.Windows.Forms.Label();
            this.PanelMenuTitleBackground.SuspendLayout();
            this.SuspendLayout();
            // 
            // PanelMenuBackground
            // 
            this.PanelMenuBackground.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(254)))), ((int)(((byte)(247)))));
            this.PanelMenuBackground.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.PanelMenuBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.PanelMenuBackground.Curvature = 5;
            this.PanelMenuBackground.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PanelMenuBackground.DockPadding.All = 1;
            this.PanelMenuBackground.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(128)))));
            this.PanelMenuBackground.Location = new System.Drawing.Point(0, 24);
            this.PanelMenuBackground.Name = "PanelMenuBackground";
            this.PanelMenuBackground.Size = new System.Drawing.Size(111, 784);
            this.PanelMenuBackground.TabIndex = 6;
            // 
            // PanelMenuTitleBackground
            // 
            this.PanelMenuTitleBackground.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(56)))), ((int)(((byte)(182)))), ((int)(((byte)(160)))));
            this.PanelMenuTitleBackground.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.PanelMenuTitleBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.PanelMenuTitleBackground.Controls.Add(this.LabelMenuTitle);
            this.PanelMenuTitleBackground.Curvature = 5;
            this.PanelMenuTitleBackground.Dock = System.Windows.Forms.DockStyle.Top;
            this.PanelMenuTitleBackground.Location = new System.Drawing.Point(0, 0);
            this.PanelMenuTitleBackground.Name = "PanelMenuTitleBackground";
            this.PanelMenuTitleBackground.Size = new System.Drawing.Size(111, 24);
            this.PanelMenuTitleBackground.TabIndex = 7;
            // 
            // LabelMenuTitle
            // 
            this.LabelMenuTitle.BackColor = System.Drawing.Color.Transparent;
            this.LabelMenuTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.LabelMenuTitle.Font = new System.Drawing.Font("Verdana", 11.25F, System.Drawing.FontStyle.Bold);
            this.LabelMenuTitle.ForeColor = System.Drawing.SystemColors.ActiveCaptionText;
            this.LabelMenuTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.LabelMenuTitle.Location = new System.Drawing.Point(0, 0);
            this.LabelMenuTitle.Name = "LabelMenuTitle";
            this.LabelMenuTitle.Size = new System.Drawing.Size(111, 24);
            this.LabelMenuTitle.TabIndex = 3;
            this.LabelMenuTitle.Text = "MENU";
            this.LabelMenuTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // ctrlMainMenu
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.PanelMenuBackground);
            this.Controls.Add(this.PanelMenuTitleBackground);
            this.Name = "ctrlMainMenu";
            this.Size = new System.Drawing.Size(111, 808);
            this.PanelMenuTitleBackground.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
