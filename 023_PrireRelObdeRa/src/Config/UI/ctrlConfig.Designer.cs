using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Config.UI
{
    public class ctrlConfig : UserControl
    {
        internal Panel PanelButtons;
        internal Panel panelMain;
        internal PrireRel.ObdeRa.Controls.Button buttonSave;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxContent;
        internal ListBox listBoxNavigator;
        private Splitter splitter1;
        private Container components = null;

        public ctrlConfig()
        {
            InitializeComponent();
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

        private void InitializeComponent() {
			this.PanelButtons = new System.Windows.Forms.Panel();
			this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
			this.panelMain = new System.Windows.Forms.Panel();
			this.groupBoxContent = new PrireRel.ObdeRa.Controls.GroupBox();
			this.splitter1 = new System.Windows.Forms.Splitter();
			this.listBoxNavigator = new System.Windows.Forms.ListBox();
			this.panelMain.SuspendLayout();
			this.SuspendLayout();
			// 
			// PanelButtons
			// 
			this.PanelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.PanelButtons.Location = new System.Drawing.Point(0, 344);
			this.PanelButtons.Name = "PanelButtons";
			this.PanelButtons.Size = new System.Drawing.Size(400, 32);
			this.PanelButtons.Controls.Add(this.buttonSave);
			this.PanelButtons.TabIndex = 9;
			// 
			// buttonSave
			// 
			this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSave.Location = new System.Drawing.Point(329, 5);
			this.buttonSave.Name = "buttonSave";
			this.buttonSave.Size = new System.Drawing.Size(64, 20);
			this.buttonSave.TabIndex = 0;
			this.buttonSave.Text = "&Gem";
			// 
			// panelMain
			// 
			this.panelMain.Controls.Add(this.groupBoxContent);
			this.panelMain.Controls.Add(this.splitter1);
			this.panelMain.Controls.Add(this.listBoxNavigator);
			this.panelMain.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panelMain.Location = new System.Drawing.Point(0, 0);
			this.panelMain.Name = "panelMain";
			this.panelMain.Size = new System.Drawing.Size(400, 344);
			this.panelMain.TabIndex = 10;
			// 
			// groupBoxContent
			// 
			this.groupBoxContent.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
			this.groupBoxContent.Dock = System.Windows.Forms.DockStyle.Fill;
			this.groupBoxContent.Location = new System.Drawing.Point(120, 0);
			this.groupBoxContent.Name = "groupBoxContent";
			this.groupBoxContent.Size = new System.Drawing.Size(280, 344);
			this.groupBoxContent.TabIndex = 11;
			this.groupBoxContent.TabStop = false;
			this.groupBoxContent.Text = "x";
			// 
			// splitter1
			// 
			this.splitter1.Location = new System.Drawing.Point(112, 0);
			this.splitter1.Name = "splitter1";
			this.splitter1.Size = new System.Drawing.Size(8, 344);
			this.splitter1.TabIndex = 13;
			this.splitter1.TabStop = false;
			// 
			// listBoxNavigator
			// 
			this.listBoxNavigator.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(230)), ((System.Byte)(248)), ((System.Byte)(227)));
			this.listBoxNavigator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.listBoxNavigator.Dock = System.Windows.Forms.DockStyle.Left;
			this.listBoxNavigator.Location = new System.Drawing.Point(0, 0);
			this.listBoxNavigator.Name = "listBoxNavigator";
			this.listBoxNavigator.Size = new System.Drawing.Size(112, 340);
			this.listBoxNavigator.TabIndex = 12;
			// 
			// ctrlConfig
			// 
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.panelMain);
			this.Controls.Add(this.PanelButtons);
			this.Name = "ctrlConfig";
			this.Size = new System.Drawing.Size(400, 376);
			this.panelMain.ResumeLayout(false);
			this.ResumeLayout(false);

		}
	}
}
