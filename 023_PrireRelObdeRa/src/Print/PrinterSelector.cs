/*
 * Builds a fixed print window with a blue heading strip across the top, a Crystal Reports viewer
 * below it with most toolbar buttons hidden, and a small picture box laid over the viewer. The
 * constructor runs InitializeComponent, and other code then configures the internal controls.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Print
{
    /// <summary>
    /// Report print window with a heading bar, a Crystal Reports viewer and a PDF icon. All three
    /// are internal fields that callers configure.
    /// </summary>
    public class PrinterSelector : System.Windows.Forms.Form
    {
        #region Constructor
        public PrinterSelector()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();	
        }

        #endregion Constructor

        #region Methods

        private void Init()
        {
        }
        #endregion Methods


        #region Cleaning up
        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // This is true only when Dispose is called explicitly, which is when managed members
            // may be released.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            // The base form disposes the controls in Controls, so the viewer and the picture box
            // are released here as well.
            base.Dispose(disposing);
        }
        #endregion Cleaning up

        #region Windows Form Designer generated code
        internal System.Windows.Forms.Label label1;
        /// <summary>
        /// It is anchored on all four sides, so it grows and shrinks with the form, down to
        /// MinimumSize.
        /// </summary>
        internal CrystalDecisions.Windows.Forms.CrystalReportViewer crystalReportViewerMain;
        private System.ComponentModel.Container components = null;
        /// <summary>
        /// The icon is placed over the viewer at (239,24). It is added to Controls first, which
        /// puts it in front of the viewer.
        /// </summary>
        internal System.Windows.Forms.PictureBox pictureBoxSaveAsPDF;
        private void InitializeComponent()
        {
            this.label1 = new System.Windows.Forms.Label();
            this.crystalReportViewerMain = new CrystalDecisions.Windows.Forms.CrystalReportViewer();
            this.pictureBoxSaveAsPDF = new PictureBox();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxSaveAsPDF)).BeginInit();
            this.SuspendLayout();
            //
            // label1
            //
            this.label1.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                | System.Windows.Forms.AnchorStyles.Right;
            this.label1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.label1.ForeColor = System.Drawing.Color.White;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(854, 18);
            this.label1.TabIndex = 73;
            this.label1.Text = "    UDSKRIV RAPPORT";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            //
            // crystalReportViewerMain
            //
            this.crystalReportViewerMain.ActiveViewIndex = -1;
            this.crystalReportViewerMain.Anchor = (((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
                | System.Windows.Forms.AnchorStyles.Left) 
                | System.Windows.Forms.AnchorStyles.Right);
            this.crystalReportViewerMain.DisplayBackgroundEdge = false;
            this.crystalReportViewerMain.Location = new System.Drawing.Point(1, 18);
            this.crystalReportViewerMain.Name = "crystalReportViewerMain";
            this.crystalReportViewerMain.ShowCloseButton = false;
            this.crystalReportViewerMain.ShowExportButton = false;
            this.crystalReportViewerMain.ShowGotoPageButton = false;
            this.crystalReportViewerMain.ShowGroupTreeButton = false;
            this.crystalReportViewerMain.ShowRefreshButton = false;
            this.crystalReportViewerMain.ShowTextSearchButton = false;
            this.crystalReportViewerMain.Size = new System.Drawing.Size(847, 684);
            this.crystalReportViewerMain.TabIndex = 76;
            //
            // pictureBoxSaveAsPdf
            //
            this.pictureBoxSaveAsPDF.BackColor = System.Drawing.SystemColors.ActiveBorder;
            this.pictureBoxSaveAsPDF.ImageLocation = "";
            this.pictureBoxSaveAsPDF.Location = new System.Drawing.Point(239, 24);
            this.pictureBoxSaveAsPDF.Name = "pictureBoxSaveAsPDF";
            this.pictureBoxSaveAsPDF.Size = new System.Drawing.Size(18, 19);
            this.pictureBoxSaveAsPDF.TabIndex = 78;
            this.pictureBoxSaveAsPDF.TabStop = false;
            //
            // PrinterSelector
            //
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(848, 701);
            this.Controls.Add(this.pictureBoxSaveAsPDF);
            this.Controls.Add(this.crystalReportViewerMain);
            this.Controls.Add(this.label1);
            this.MinimumSize = new System.Drawing.Size(376, 193);
            this.Name = "PrinterSelector";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Print";
            ((System.ComponentModel.ISupportInitialize)(this.pictureBoxSaveAsPDF)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion Windows Form Designer generated code
    }
}
