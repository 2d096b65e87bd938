/*
 * Builds a fixed-size report chooser with a combo box for the layout, four read-only boxes for its
 * details, and Print and Annuller buttons. Because those buttons set DialogResult, ShowDialog
 * returns OK or Cancel without a click handler. The form loads no data itself. Other code fills
 * the internal controls and listens to IndexChanged to refresh the details when the selection
 * moves.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using System.Reflection;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using System.Drawing.Printing;


namespace PrireRel.ObdeRa.Print
{
	/// <summary>
	/// Dialog that lists the report layouts of one folder. The read-only boxes show the selected
	/// layout's author, keywords, comments and subject. Print closes with OK and Annuller closes
	/// with Cancel.
	/// </summary>
	public class ReportSelector : Form
	{
		#region Logging and Tracing

		private static log4net.ILog log = log4net.LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		#endregion logging and tracing
		#region Form Variables

		internal System.Windows.Forms.Label label1;
		private PrireRel.Controls.Label labelSelectPrinter;
		private PrireRel.Controls.Button buttonPrint;
		private PrireRel.Controls.Button buttonCancel;
		private System.ComponentModel.Container components = null;
		/// <summary>
		/// It is internal so callers in this assembly can fill the list and read the selection.
		/// </summary>
		internal PrireRel.Controls.ComboBox comboBoxReports;
		private PrireRel.Controls.Label label2;
		private PrireRel.Controls.Label label3;
		private PrireRel.Controls.Label label4;
		internal System.Windows.Forms.RichTextBox richTextBoxComments;
		private PrireRel.Controls.Label label5;
		/// <summary>
		/// Like the other detail boxes, it is internal so callers can write into it; ReadOnly only
		/// stops the user from editing.
		/// </summary>
		internal PrireRel.Controls.TextBox textBoxAuthor;
		internal PrireRel.Controls.TextBox textBoxKeywords;
		internal PrireRel.Controls.TextBox textBoxSubject;
		
		#endregion form variables

		/// <summary>
		/// Raised on every selection change in comboBoxReports. The sender is this form and the
		/// args are null, so subscribers must read the selection from the form.
		/// </summary>
		public event EventHandler IndexChanged;

		public ReportSelector()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		private void Init() 
		{
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			// The base form disposes every control added to Controls.
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.label1 = new System.Windows.Forms.Label();
			this.labelSelectPrinter = new PrireRel.Controls.Label();
			this.comboBoxReports = new PrireRel.Controls.ComboBox();
			this.buttonPrint = new PrireRel.Controls.Button();
			this.buttonCancel = new PrireRel.Controls.Button();
			this.richTextBoxComments = new System.Windows.Forms.RichTextBox();
			this.label2 = new PrireRel.Controls.Label();
			this.label3 = new PrireRel.Controls.Label();
			this.label4 = new PrireRel.Controls.Label();
			this.label5 = new PrireRel.Controls.Label();
			this.textBoxAuthor = new PrireRel.Controls.TextBox();
			this.textBoxKeywords = new PrireRel.Controls.TextBox();
			this.textBoxSubject = new PrireRel.Controls.TextBox();
			this.SuspendLayout();
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(55)), ((System.Byte)(188)), ((System.Byte)(254)));
			this.label1.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
			this.label1.ForeColor = System.Drawing.Color.White;
			this.label1.Location = new System.Drawing.Point(0, 0);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(520, 18);
			this.label1.TabIndex = 73;
			this.label1.Text = "    VÆLG RAPPORT";
			this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// labelSelectPrinter
			// 
			this.labelSelectPrinter.BackColor = System.Drawing.Color.Transparent;
			this.labelSelectPrinter.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.labelSelectPrinter.Location = new System.Drawing.Point(8, 32);
			this.labelSelectPrinter.Name = "labelSelectPrinter";
			this.labelSelectPrinter.Size = new System.Drawing.Size(72, 16);
			this.labelSelectPrinter.TabIndex = 74;
			this.labelSelectPrinter.Text = "Væg rapport:";
			// 
			// comboBoxReports
			// 
			this.comboBoxReports.Font = new System.Drawing.Font("Verdana", 8F);
			this.comboBoxReports.Location = new System.Drawing.Point(88, 32);
			this.comboBoxReports.Name = "comboBoxReports";
			this.comboBoxReports.Size = new System.Drawing.Size(376, 21);
			this.comboBoxReports.TabIndex = 5;
			this.comboBoxReports.SelectedIndexChanged += new System.EventHandler(this.comboBoxReports_SelectedIndexChanged);
			// 
			// buttonPrint
			// 
			this.buttonPrint.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonPrint.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.buttonPrint.Location = new System.Drawing.Point(264, 264);
			this.buttonPrint.Name = "buttonPrint";
			this.buttonPrint.Size = new System.Drawing.Size(96, 20);
			this.buttonPrint.TabIndex = 3;
			this.buttonPrint.Text = "Print";
			// 
			// buttonCancel
			// 
			this.buttonCancel.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.buttonCancel.Location = new System.Drawing.Point(368, 264);
			this.buttonCancel.Name = "buttonCancel";
			this.buttonCancel.Size = new System.Drawing.Size(96, 20);
			this.buttonCancel.TabIndex = 4;
			this.buttonCancel.Text = "Annuller";
			// 
			// richTextBoxComments
			// 
			this.richTextBoxComments.Location = new System.Drawing.Point(88, 136);
			this.richTextBoxComments.Name = "richTextBoxComments";
			this.richTextBoxComments.ReadOnly = true;
			this.richTextBoxComments.Size = new System.Drawing.Size(376, 88);
			this.richTextBoxComments.TabIndex = 75;
			this.richTextBoxComments.Text = "";
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label2.Location = new System.Drawing.Point(8, 72);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(80, 16);
			this.label2.TabIndex = 76;
			this.label2.Text = "Udarbejdet af:";
			// 
			// label3
			// 
			this.label3.BackColor = System.Drawing.Color.Transparent;
			this.label3.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label3.Location = new System.Drawing.Point(8, 104);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(80, 16);
			this.label3.TabIndex = 77;
			this.label3.Text = "Nøgleord:";
			// 
			// label4
			// 
			this.label4.BackColor = System.Drawing.Color.Transparent;
			this.label4.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label4.Location = new System.Drawing.Point(8, 136);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(80, 16);
			this.label4.TabIndex = 78;
			this.label4.Text = "Kommentarer:";
			// 
			// label5
			// 
			this.label5.BackColor = System.Drawing.Color.Transparent;
			this.label5.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label5.Location = new System.Drawing.Point(8, 232);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(80, 16);
			this.label5.TabIndex = 79;
			this.label5.Text = "Emne:";
			// 
			// textBoxAuthor
			// 
			this.textBoxAuthor.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxAuthor.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxAuthor.Location = new System.Drawing.Point(88, 72);
			this.textBoxAuthor.Name = "textBoxAuthor";
			this.textBoxAuthor.ReadOnly = true;
			this.textBoxAuthor.Size = new System.Drawing.Size(376, 20);
			this.textBoxAuthor.TabIndex = 81;
			this.textBoxAuthor.Text = "";
			// 
			// textBoxKeywords
			// 
			this.textBoxKeywords.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxKeywords.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxKeywords.Location = new System.Drawing.Point(88, 104);
			this.textBoxKeywords.Name = "textBoxKeywords";
			this.textBoxKeywords.ReadOnly = true;
			this.textBoxKeywords.Size = new System.Drawing.Size(376, 20);
			this.textBoxKeywords.TabIndex = 82;
			this.textBoxKeywords.Text = "";
			// 
			// textBoxSubject
			// 
			this.textBoxSubject.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxSubject.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(0)), ((System.Byte)(0)), ((System.Byte)(0)));
			this.textBoxSubject.Location = new System.Drawing.Point(88, 232);
			this.textBoxSubject.Name = "textBoxSubject";
			this.textBoxSubject.ReadOnly = true;
			this.textBoxSubject.Size = new System.Drawing.Size(376, 20);
			this.textBoxSubject.TabIndex = 83;
			this.textBoxSubject.Text = "";
			// 
			// ReportSelector
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(474, 296);
			this.Controls.Add(this.textBoxSubject);
			this.Controls.Add(this.textBoxKeywords);
			this.Controls.Add(this.textBoxAuthor);
			this.Controls.Add(this.label5);
			this.Controls.Add(this.label4);
			this.Controls.Add(this.label3);
			this.Controls.Add(this.label2);
			this.Controls.Add(this.richTextBoxComments);
			this.Controls.Add(this.buttonCancel);
			this.Controls.Add(this.buttonPrint);
			this.Controls.Add(this.comboBoxReports);
			this.Controls.Add(this.labelSelectPrinter);
			this.Controls.Add(this.label1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Name = "ReportSelector";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Print";
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// Passes combo selection changes on to IndexChanged. Does nothing when no one has
		/// subscribed.
		/// </summary>
		private void comboBoxReports_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// The field is null when there are no handlers, and raising the event then would throw
			// NullReferenceException.
			if (this.IndexChanged != null) 
			{
				IndexChanged(this, null);
			}
		}

	}
}
