/*
 * Designer layout for the system wrapper window, which builds the viewport and button panels from
 * localized resources.
 */
using System.Text;
using System.Drawing;
using System.Windows.Forms;
using System.Data;
using System.Resources;

using log4net;
using PrireRel.CybeTor.Controls;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Framework.ContextWrappers.SystemContext
{
	/// <summary>
	/// Summary description for SystemContextWrapperUI.
	/// </summary>

    public partial class SystemContextWrapperUI : ContextWrapperWindowBase
    {
        /// <summary>
        /// Must run before the constructor reads the width of panelButtons.
        /// </summary>
        private void InitializeComponent()
        {
            System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(SystemContextWrapperUI));
            panelViewPort = new PrireRel.Controls.Panel();
            panelButtons = new PrireRel.Controls.Panel();
            SuspendLayout();
            //
            // panelViewPort
            //
            panelViewPort.AccessibleDescription = resources.GetString("panelViewPort.AccessibleDescription");
            panelViewPort.AccessibleName = resources.GetString("panelViewPort.AccessibleName");
            panelViewPort.Anchor = (System.Windows.Forms.AnchorStyles)resources.GetObject("panelViewPort.Anchor");
            panelViewPort.AutoScroll = (bool)resources.GetObject("panelViewPort.AutoScroll");
            panelViewPort.AutoScrollMargin = (System.Drawing.Size)resources.GetObject("panelViewPort.AutoScrollMargin");
            panelViewPort.AutoScrollMinSize = (System.Drawing.Size)resources.GetObject("panelViewPort.AutoScrollMinSize");
            panelViewPort.BackgroundImage = (System.Drawing.Image)resources.GetObject("panelViewPort.BackgroundImage");
            panelViewPort.Dock = (System.Windows.Forms.DockStyle)resources.GetObject("panelViewPort.Dock");
            panelViewPort.Enabled = (bool)resources.GetObject("panelViewPort.Enabled");
            panelViewPort.Font = (System.Drawing.Font)resources.GetObject("panelViewPort.Font");
            panelViewPort.ImeMode = (System.Windows.Forms.ImeMode)resources.GetObject("panelViewPort.ImeMode");
            panelViewPort.Location = (System.Drawing.Point)resources.GetObject("panelViewPort.Location");
            panelViewPort.Name = "panelViewPort";
            panelViewPort.RightToLeft = (System.Windows.Forms.RightToLeft)resources.GetObject("panelViewPort.RightToLeft");
            panelViewPort.Size = (System.Drawing.Size)resources.GetObject("panelViewPort.Size");
            panelViewPort.TabIndex = (int)resources.GetObject("panelViewPort.TabIndex");
            panelViewPort.Text = resources.GetString("panelViewPort.Text");
            panelViewPort.Visible = (bool)resources.GetObject("panelViewPort.Visible");
            //
            // panelButtons
            //
            panelButtons.AccessibleDescription = resources.GetString("panelButtons.AccessibleDescription");
            panelButtons.AccessibleName = resources.GetString("panelButtons.AccessibleName");
            panelButtons.Anchor = (System.Windows.Forms.AnchorStyles)resources.GetObject("panelButtons.Anchor");
            panelButtons.AutoScroll = (bool)resources.GetObject("panelButtons.AutoScroll");
            panelButtons.AutoScrollMargin = (System.Drawing.Size)resources.GetObject("panelButtons.AutoScrollMargin");
            panelButtons.AutoScrollMinSize = (System.Drawing.Size)resources.GetObject("panelButtons.AutoScrollMinSize");
            panelButtons.BackgroundImage = (System.Drawing.Image)resources.GetObject("panelButtons.BackgroundImage");
            panelButtons.Dock = (System.Windows.Forms.DockStyle)resources.GetObject("panelButtons.Dock");
            panelButtons.Enabled = (bool)resources.GetObject("panelButtons.Enabled");
            panelButtons.Font = (System.Drawing.Font)resources.GetObject("panelButtons.Font");
            panelButtons.ImeMode = (System.Windows.Forms.ImeMode)resources.GetObject("panelButtons.ImeMode");
            panelButtons.Location = (System.Drawing.Point)resources.GetObject("panelButtons.Location");
            panelButtons.Name = "panelButtons";
            panelButtons.RightToLeft = (System.Windows.Forms.RightToLeft)resources.GetObject("panelButtons.RightToLeft");
            panelButtons.Size = (System.Drawing.Size)resources.GetObject("panelButtons.Size");
            panelButtons.TabIndex = (int)resources.GetObject("panelButtons.TabIndex");
            panelButtons.Text = resources.GetString("panelButtons.Text");
            panelButtons.Visible = (bool)resources.GetObject("panelButtons.Visible");
            panelButtons.BackColor = System.Drawing.Color.White;
            //
            // SystemContextWrapperUI
            //
            AccessibleDescription = resources.GetString("$this.AccessibleDescription");
            AccessibleName = resources.GetString("$this.AccessibleName");
            AutoScaleBaseSize = (System.Drawing.Size)resources.GetObject("$this.AutoScaleBaseSize");
            AutoScroll = (bool)resources.GetObject("$this.AutoScroll");
            AutoScrollMargin = (System.Drawing.Size)resources.GetObject("$this.AutoScrollMargin");
            AutoScrollMinSize = (System.Drawing.Size)resources.GetObject("$this.AutoScrollMinSize");
            BackgroundImage = (System.Drawing.Image)resources.GetObject("$this.BackgroundImage");
            ClientSize = (System.Drawing.Size)resources.GetObject("$this.ClientSize");
            Controls.Add(panelViewPort);
            Controls.Add(panelButtons);
            Enabled = (bool)resources.GetObject("$this.Enabled");
            Font = (System.Drawing.Font)resources.GetObject("$this.Font");
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable;
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            ImeMode = (System.Windows.Forms.ImeMode)resources.GetObject("$this.ImeMode");
            Location = (System.Drawing.Point)resources.GetObject("$this.Location");
            MaximizeBox = true;
            MaximumSize = (System.Drawing.Size)resources.GetObject("$this.MaximumSize");
            MinimizeBox = true;
            MinimumSize = (System.Drawing.Size)resources.GetObject("$this.MinimumSize");
            Name = "SystemContextWrapperUI";
            RightToLeft = (System.Windows.Forms.RightToLeft)resources.GetObject("$this.RightToLeft");
            StartPosition = (System.Windows.Forms.FormStartPosition)resources.GetObject("$this.StartPosition");
            Text = resources.GetString("$this.Text");
            ResumeLayout(false);
        }
    }
}
