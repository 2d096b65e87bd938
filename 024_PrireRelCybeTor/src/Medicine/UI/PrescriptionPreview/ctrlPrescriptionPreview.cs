/*
 * A user control for a scrolling preview area. An auto-scrolling container panel fills the control
 * and holds a child panel, which also fills, where the preview content sits.
 */
using System;
using System.Windows.Forms;

namespace PrireRel.CybeTor.Medicine.UI.PrescriptionPreview
{
  public class ctrlPrescriptionPreview : System.Windows.Forms.UserControl
  {
    #region Constructor
    internal System.Drawing.Graphics graphics;
    public ctrlPrescriptionPreview()
    {
      InitializeComponent();
      // CreateGraphics forces the control's window handle to be created here, so the handle
      // already exists once construction ends.
      this.graphics = this.CreateGraphics();
    }
    #endregion Constructor

    #region Cleaning up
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
    #endregion Cleaning up

    #region Windows Form Designer generated code
    internal System.Windows.Forms.Panel childPanel;
    internal Panel containerPanel;
    private System.ComponentModel.Container components = null;

    private void InitializeComponent()
    {
      this.childPanel = new System.Windows.Forms.Panel();
      this.containerPanel = new Panel();
      this.containerPanel.SuspendLayout();
      this.SuspendLayout();
      //
      // childPanel
      //
      this.childPanel.Dock = System.Windows.Forms.DockStyle.Fill;
      this.childPanel.Location = new System.Drawing.Point(0, 0);
      this.childPanel.Name = "childPanel";
      this.childPanel.Size = new System.Drawing.Size(808, 704);
      this.childPanel.TabIndex = 0;
      //
      // containerPanel
      //
      this.containerPanel.AutoScroll = true;
      this.containerPanel.Controls.Add(childPanel);
      this.containerPanel.Dock = DockStyle.Fill;
      this.containerPanel.Location = new System.Drawing.Point(0, 0);
      this.containerPanel.Name = "containerPanel";
      this.containerPanel.Size = new System.Drawing.Size(808, 704);
      this.containerPanel.TabIndex = 1;
      
      // 
      // ctrlPrescriptionPreview
      // 
      this.Controls.Add(this.containerPanel);
      this.Name = "ctrlPrescriptionPreview";
      this.Size = new System.Drawing.Size(808, 704);
      this.Load += new System.EventHandler(this.ctrlPrescriptionPreview_Load);
      this.containerPanel.ResumeLayout(false);
      this.ResumeLayout(false);
      
    }
    #endregion Windows Form Designer generated code

    private void ctrlPrescriptionPreview_Load(object sender, EventArgs e)
    {

    }
  }
}
