/*
 * Dialog that shows and edits the server URL of the client's server configuration, and saves the
 * configuration when OK is pressed.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Config.UI;

namespace PrireRel.ObdeRa.Framework
{
    /// <summary>
    /// The login window's settings dialog: shows and changes the server URL of the server
    /// configuration, saved with the rest of the client configuration.
    /// </summary>
    public class frmServerConfig : Form
    {
        private PrireRel.ObdeRa.Controls.Label labelServerURL;
        private PrireRel.ObdeRa.Controls.TextBox textBoxServerURL;
        private PrireRel.ObdeRa.Controls.Button buttonOK;
        private PrireRel.ObdeRa.Controls.Button buttonCancel;
        private ServerConfig serverConfig;

        public frmServerConfig()
        {
            InitializeComponent();
            // The URL is read from the object that ConfigFactory returns for
            // ServerConfig.ConfigID, and buttonOK_Click writes back into that same object.
            serverConfig = (ServerConfig)ConfigFactory.configuration(ServerConfig.ConfigID);
            textBoxServerURL.Text = serverConfig.ServerURL;
        }

        private void InitializeComponent()
        {
            this.labelServerURL = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxServerURL = new PrireRel.ObdeRa.Controls.TextBox();
            this.buttonOK = new PrireRel.ObdeRa.Controls.Button();
            this.buttonCancel = new PrireRel.ObdeRa.Controls.Button();
            this.SuspendLayout();
            this.labelServerURL.Location = new Point(12, 15);
            this.labelServerURL.Size = new Size(80, 16);
            this.labelServerURL.Text = "Server URL:";
            this.textBoxServerURL.Location = new Point(95, 12);
            this.textBoxServerURL.Size = new Size(380, 20);
            this.buttonOK.Location = new Point(319, 45);
            this.buttonOK.Size = new Size(75, 20);
            this.buttonOK.Text = "OK";
            this.buttonOK.Click += new EventHandler(buttonOK_Click);
            this.buttonCancel.Location = new Point(400, 45);
            this.buttonCancel.Size = new Size(75, 20);
            this.buttonCancel.Text = "Annuller";
            this.buttonCancel.DialogResult = DialogResult.Cancel;
            this.AcceptButton = this.buttonOK;
            this.CancelButton = this.buttonCancel;
            this.BackColor = Color.White;
            this.ClientSize = new Size(487, 77);
            this.Controls.Add(this.labelServerURL);
            this.Controls.Add(this.textBoxServerURL);
            this.Controls.Add(this.buttonOK);
            this.Controls.Add(this.buttonCancel);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Serverindstillinger";
            this.ResumeLayout(false);
        }

        private void buttonOK_Click(object sender, EventArgs e)
        {
            // Spaces around the URL are trimmed before saving. Cancel has no handler and closes
            // through its DialogResult, so nothing is saved.
            serverConfig.ServerURL = textBoxServerURL.Text.Trim();
            ConfigFactory.save();
            this.DialogResult = DialogResult.OK;
            this.Close();
        }
    }
}
