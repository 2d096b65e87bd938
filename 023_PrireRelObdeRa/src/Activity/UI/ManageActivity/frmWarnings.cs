/*
 * Shows a fixed-border warning dialog with a multiline text box above three buttons. Their
 * DialogResult values are Retry, OK and Cancel, so clicking any of them closes the modal form with
 * that result.
 */
using System.Windows.Forms;
using System.Drawing;

namespace PrireRel.ObdeRa.Activity.UI.ManageActivity
{
	public class frmWarnings : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Label label1;
		internal System.Windows.Forms.Panel panelButtons;
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Internal, so code in the same assembly can fill in the warning text, which starts empty.
		/// </summary>
		internal PrireRel.ObdeRa.Controls.TextBox textBoxWarning;
		private PrireRel.ObdeRa.Controls.Button buttonAcceptAnyway;
		private PrireRel.ObdeRa.Controls.Button buttonChangeManually;
		private PrireRel.ObdeRa.Controls.Button buttonFindNewTime;

		public frmWarnings()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// components is never assigned here and stays null, so the check skips it.
			if( disposing && components != null ) 
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.textBoxWarning = new PrireRel.ObdeRa.Controls.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.panelButtons = new System.Windows.Forms.Panel();
            this.buttonAcceptAnyway = new PrireRel.ObdeRa.Controls.Button();
            this.buttonChangeManually = new PrireRel.ObdeRa.Controls.Button();
            this.buttonFindNewTime = new PrireRel.ObdeRa.Controls.Button();
            this.panelButtons.SuspendLayout();
            this.SuspendLayout();
            // 
            // textBoxWarning
            // 
            this.textBoxWarning.Anchor = ((AnchorStyles)((((AnchorStyles.Top | AnchorStyles.Bottom)
            | AnchorStyles.Left)
            | AnchorStyles.Right)));
            this.textBoxWarning.AutoSize = false;
            this.textBoxWarning.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxWarning.ForeColor = Color.FromArgb(0, 0, 0);
            this.textBoxWarning.Location = new System.Drawing.Point(8, 24);
            this.textBoxWarning.Multiline = true;
            this.textBoxWarning.Name = "textBoxWarning";
            this.textBoxWarning.Size = new System.Drawing.Size(344, 160);
            this.textBoxWarning.TabIndex = 11;
            this.textBoxWarning.Text = "";
            // 
            // label1
            // 
            this.label1.BackColor = Color.FromArgb(115, 204, 188);
            this.label1.Dock = System.Windows.Forms.DockStyle.Top;
            this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.label1.ForeColor = Color.White;
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(0, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(360, 16);
            this.label1.TabIndex = 0;
            this.label1.Text = "Der blev fundet advarsler";
            // 
            // panelButtons
            // 
            this.panelButtons.Controls.Add(this.buttonFindNewTime);
            this.panelButtons.Controls.Add(this.buttonAcceptAnyway);
            this.panelButtons.Controls.Add(this.buttonChangeManually);
            this.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelButtons.Location = new System.Drawing.Point(0, 189);
            this.panelButtons.Name = "panelButtons";
            this.panelButtons.Size = new System.Drawing.Size(360, 40);
            this.panelButtons.TabIndex = 12;
            // 
            // buttonAcceptAnyway
            // 
            this.buttonAcceptAnyway.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom)
            | AnchorStyles.Right)));
            this.buttonAcceptAnyway.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonAcceptAnyway.DialogResult = DialogResult.OK;
            this.buttonAcceptAnyway.ImeMode = ImeMode.NoControl;
            this.buttonAcceptAnyway.Location = new System.Drawing.Point(96, 12);
            this.buttonAcceptAnyway.Name = "buttonAcceptAnyway";
            this.buttonAcceptAnyway.Size = new System.Drawing.Size(160, 20);
            this.buttonAcceptAnyway.TabIndex = 0;
            this.buttonAcceptAnyway.Text = "G&odkend trods advarsel";
            // 
            // buttonChangeManually
            // 
            this.buttonChangeManually.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom)
            | AnchorStyles.Right)));
            this.buttonChangeManually.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonChangeManually.DialogResult = DialogResult.Cancel;
            this.buttonChangeManually.ImeMode = ImeMode.NoControl;
            this.buttonChangeManually.Location = new System.Drawing.Point(264, 12);
            this.buttonChangeManually.Name = "buttonChangeManually";
            this.buttonChangeManually.Size = new System.Drawing.Size(88, 20);
            this.buttonChangeManually.TabIndex = 1;
            this.buttonChangeManually.Text = "&Ret manuelt";
            // 
            // buttonFindNewTime
            // 
            this.buttonFindNewTime.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom)
            | AnchorStyles.Right)));
            this.buttonFindNewTime.BackColor = Color.FromArgb(230, 248, 227);
            this.buttonFindNewTime.DialogResult = DialogResult.Retry;
            this.buttonFindNewTime.ImeMode = ImeMode.NoControl;
            this.buttonFindNewTime.Location = new System.Drawing.Point(8, 12);
            this.buttonFindNewTime.Name = "buttonFindNewTime";
            this.buttonFindNewTime.Size = new System.Drawing.Size(80, 20);
            this.buttonFindNewTime.TabIndex = 2;
            this.buttonFindNewTime.Text = "&Find ny tid";
            // 
            // frmWarnings
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = Color.White;
            this.ClientSize = new System.Drawing.Size(360, 229);
            this.ControlBox = false;
            this.Controls.Add(this.panelButtons);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.textBoxWarning);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.Name = "frmWarnings";
            this.StartPosition = FormStartPosition.CenterParent;
            this.Text = "Advarsler";
            this.panelButtons.ResumeLayout(false);
            this.ResumeLayout(false);

        }
		#endregion
	}
}
