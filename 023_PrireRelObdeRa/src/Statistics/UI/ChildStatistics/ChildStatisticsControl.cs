/*
 * Lays out a statistics screen with a coloured title label, a blank spacer panel and a tab control
 * whose three tabs each hold one panel filling the tab. The panels start empty, and the internal
 * fields let code in the same assembly put content into them and remove tabs.
 */
namespace PrireRel.ObdeRa.Statistics.UI.ChildStatistics
{
    public class ChildStatisticsControl : System.Windows.Forms.UserControl
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public ChildStatisticsControl()
        {
            // Builds the child controls, so the internal fields are null until this has run.
            InitializeComponent();
        }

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
            this.panel1 = new System.Windows.Forms.Panel();
            this.labelTitle = new System.Windows.Forms.Label();
            this.tabControl1 = new PrireRel.ObdeRa.Controls.TabControl();
            this.tabPageLocalStatistics = new System.Windows.Forms.TabPage();
            this.panelLocalStatistics = new PrireRel.ObdeRa.Controls.Panel();
            this.tabPageHealthCareStatistics = new System.Windows.Forms.TabPage();
            this.panelHealthCareStatistics = new PrireRel.ObdeRa.Controls.Panel();
            this.tabPageCustomStatistics = new System.Windows.Forms.TabPage();
            this.panelCustomStatistics = new PrireRel.ObdeRa.Controls.Panel();
            this.tabControl1.SuspendLayout();
            this.tabPageLocalStatistics.SuspendLayout();
            this.tabPageHealthCareStatistics.SuspendLayout();
            this.tabPageCustomStatistics.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 20);
            this.panel1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(719, 20);
            this.panel1.TabIndex = 19;
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.labelTitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelTitle.ForeColor = System.Drawing.Color.White;
            this.labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitle.Location = new System.Drawing.Point(0, 0);
            this.labelTitle.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(719, 20);
            this.labelTitle.TabIndex = 18;
            this.labelTitle.Text = "STATISTIK";
            // 
            // tabControl1
            // 
            this.tabControl1.AllowCloseTabs = false;
            this.tabControl1.AllowTabReordering = false;
            this.tabControl1.Controls.Add(this.tabPageLocalStatistics);
            this.tabControl1.Controls.Add(this.tabPageHealthCareStatistics);
            this.tabControl1.Controls.Add(this.tabPageCustomStatistics);
            this.tabControl1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControl1.Location = new System.Drawing.Point(0, 40);
            this.tabControl1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            this.tabControl1.Size = new System.Drawing.Size(719, 297);
            this.tabControl1.SwitchPageViaKeyboard = true;
            this.tabControl1.TabIndex = 0;
            // 
            // tabPageLocalStatistics
            // 
            this.tabPageLocalStatistics.Controls.Add(this.panelLocalStatistics);
            this.tabPageLocalStatistics.Location = new System.Drawing.Point(4, 29);
            this.tabPageLocalStatistics.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.tabPageLocalStatistics.Name = "tabPageLocalStatistics";
            this.tabPageLocalStatistics.Size = new System.Drawing.Size(711, 264);
            this.tabPageLocalStatistics.TabIndex = 0;
            this.tabPageLocalStatistics.Text = "Lokal statistik";
            this.tabPageLocalStatistics.UseVisualStyleBackColor = true;
            // 
            // panelLocalStatistics
            // 
            this.panelLocalStatistics.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelLocalStatistics.Location = new System.Drawing.Point(0, 0);
            this.panelLocalStatistics.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.panelLocalStatistics.Name = "panelLocalStatistics";
            this.panelLocalStatistics.Size = new System.Drawing.Size(711, 264);
            this.panelLocalStatistics.TabIndex = 0;
            // 
            // tabPageHealthCareStatistics
            // 
            this.tabPageHealthCareStatistics.Controls.Add(this.panelHealthCareStatistics);
            this.tabPageHealthCareStatistics.Location = new System.Drawing.Point(4, 29);
            this.tabPageHealthCareStatistics.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.tabPageHealthCareStatistics.Name = "tabPageHealthCareStatistics";
            this.tabPageHealthCareStatistics.Size = new System.Drawing.Size(711, 264);
            this.tabPageHealthCareStatistics.TabIndex = 1;
            this.tabPageHealthCareStatistics.Text = "Aktivitetsstatistik";
            this.tabPageHealthCareStatistics.UseVisualStyleBackColor = true;
            // 
            // panelHealthCareStatistics
            // 
            this.panelHealthCareStatistics.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelHealthCareStatistics.Location = new System.Drawing.Point(0, 0);
            this.panelHealthCareStatistics.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.panelHealthCareStatistics.Name = "panelHealthCareStatistics";
            this.panelHealthCareStatistics.Size = new System.Drawing.Size(711, 264);
            this.panelHealthCareStatistics.TabIndex = 1;
            // 
            // tabPageCustomStatistics
            // 
            this.tabPageCustomStatistics.Controls.Add(this.panelCustomStatistics);
            this.tabPageCustomStatistics.Location = new System.Drawing.Point(4, 29);
            this.tabPageCustomStatistics.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.tabPageCustomStatistics.Name = "tabPageCustomStatistics";
            this.tabPageCustomStatistics.Size = new System.Drawing.Size(711, 264);
            this.tabPageCustomStatistics.TabIndex = 2;
            this.tabPageCustomStatistics.Text = "Excel-statistik";
            this.tabPageCustomStatistics.UseVisualStyleBackColor = true;
            // 
            // panelCustomStatistics
            // 
            this.panelCustomStatistics.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelCustomStatistics.Location = new System.Drawing.Point(0, 0);
            this.panelCustomStatistics.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.panelCustomStatistics.Name = "panelCustomStatistics";
            this.panelCustomStatistics.Size = new System.Drawing.Size(711, 264);
            this.panelCustomStatistics.TabIndex = 2;
            // 
            // ChildStatisticsControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 16F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.tabControl1);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.labelTitle);
            this.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.Name = "ChildStatisticsControl";
            this.Size = new System.Drawing.Size(719, 337);
            this.tabControl1.ResumeLayout(false);
            this.tabPageLocalStatistics.ResumeLayout(false);
            this.tabPageHealthCareStatistics.ResumeLayout(false);
            this.tabPageCustomStatistics.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        /// <summary>
        /// Docked children are laid out in reverse order of adding, so labelTitle (added last)
        /// takes the top, panel1 sits below it and tabControl1 fills the rest, matching their Y
        /// positions 0, 20 and 40.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TabControl tabControl1;
        internal System.Windows.Forms.Panel panel1;
        internal System.Windows.Forms.Label labelTitle;
        private System.Windows.Forms.TabPage tabPageLocalStatistics;
        internal PrireRel.ObdeRa.Controls.Panel panelLocalStatistics;
        private System.Windows.Forms.TabPage tabPageHealthCareStatistics;
        internal PrireRel.ObdeRa.Controls.Panel panelHealthCareStatistics;
        private System.Windows.Forms.TabPage tabPageCustomStatistics;
        internal PrireRel.ObdeRa.Controls.Panel panelCustomStatistics;
    }
}
