/*
 * A user control for exporting patient journals. The Search button launches function M41 to pick
 * several patients, and its callback fills the list view. The user sets an export folder, a
 * file-name pattern and an optional zip file. Export copies each row's ExportListItem into a
 * JournalExportThreadArgument, disables the button, starts JournalExportThread and raises Start.
 * OnExportThreadDone refills the list with the returned per-patient statuses, reports the outcome,
 * re-enables the button and raises Stop. Double-clicking a red row explains its status.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Text;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.UI.Transfer;
using PrireRel.CybeTor.Journal.UI.Transfer.Threads;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Dentist.DL;

namespace PrireRel.CybeTor.Journal.Transfer.UI
{
	public class JournalExport : System.Windows.Forms.UserControl
	{
		#region Controls
		private System.ComponentModel.IContainer components;
		private PrireRel.Controls.GroupBox groupBox1;
		private PrireRel.Controls.GroupBox groupBox2;
		private PrireRel.Controls.ListView listViewPatients;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private PrireRel.Controls.Button buttonSearch;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		private System.Windows.Forms.ColumnHeader columnHeader3;
		private PrireRel.Controls.Label label1;
		private PrireRel.Controls.Button buttonBrowse;
		private PrireRel.Controls.TextBox textBoxExportFolder;
		private PrireRel.Controls.Label label2;
		private PrireRel.Controls.TextBox textBoxExportFileName;
		private PrireRel.Controls.Label label3;
		internal PrireRel.Controls.Button buttonExport;
		private PrireRel.Controls.GroupBox groupBox3;
		private PrireRel.Controls.TextBox textBoxCompressedFileName;
		private PrireRel.Controls.CheckBox checkBoxCompress;
		private PrireRel.Controls.Label label4;
		private PrireRel.Controls.Button buttonBrowseCompressed;
		private PrireRel.Controls.Label label5;
		private PrireRel.Controls.Label label6;
		private System.Windows.Forms.ColumnHeader columnHeader4;
		#endregion
		#region Events
		/// <summary>
		/// Start is raised once the export has been handed to the thread. Stop is raised from the
		/// finally block of OnExportThreadDone, so it fires even when that handler rethrows.
		/// </summary>
		internal event EventHandler Start;
		internal event EventHandler Stop;
		#endregion
		#region Constructors
		public JournalExport()
		{
			InitializeComponent();
		}
		#endregion
		#region Event handlers
		private void ButtonSearch_Click(object sender, EventArgs e)
		{
			FunctionArguments arguments = new FunctionArguments();

			arguments.Add("selectMode", "SelectMultipleAndClose");

			LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("M41", arguments);

			// Registering the callback and setting IsCallBackRequired is what routes the selected
			// patients back into FindPatientsCallback.
			args.CallBackDelegate = new PrireRel.CybeTor.Framework.Delegates.UIPCallBackDelegate(this.FindPatientsCallback);
			args.IsCallBackRequired = true;

			Statics.UIPLinker.LaunchUIP(args);
		}

		/// <summary>
		/// Acts only on a successful completion that carries a "patientObjects" entry. Cancelled or
		/// empty results leave the list and the checkbox untouched.
		/// </summary>
		private void FindPatientsCallback(FunctionCompleteEventArgs returnValues)
		{
			if (returnValues.CompletionStatus == enumFunctionCompletionStatus.Successful)
			{
				if (returnValues.ReturnValues.Contains("patientObjects"))
				{
					List<PatientObject> patientObjects = (List<PatientObject>)returnValues.ReturnValues["patientObjects"];
					// Compression follows the selection size and overrides the user's earlier
					// choice. For example, 3 patients turn it on and 1 turns it off. Changing the
					// value also fires mCheckBoxCompress_CheckedChanged.
					this.checkBoxCompress.Checked = patientObjects.Count > 1;

					ArrayList exportListItems = new ArrayList();

					foreach (PatientObject p in patientObjects)
					{
						ExportListItem exportListItem = new ExportListItem();
						exportListItem.PatientObject = p;
						exportListItem.CPR = p.Cpr;
						exportListItem.FirstName = p.Firstname;
						exportListItem.LastName = p.Lastname;
						// Every freshly selected patient starts as Ok. Other statuses only arrive
						// in the export thread's result.
						exportListItem.Status = ExportListStatus.Ok;

						exportListItems.Add(exportListItem);
					}

					this.listViewPatients.Populate(exportListItems, new ExportListItemViewFormat());
				}
			}
		}

		/// <summary>
		/// Keeps the zip name field and its browse button usable only while compression is on.
		/// </summary>
		private void mCheckBoxCompress_CheckedChanged(object sender, EventArgs e)
		{
			this.textBoxCompressedFileName.Enabled = this.checkBoxCompress.Checked;
			this.buttonBrowseCompressed.Enabled = this.checkBoxCompress.Checked;
		}

		/// <summary>
		/// Opens the folder location choosing dialog.
		/// </summary>
		private void ButtonBrowse_Click(object sender, EventArgs e)
		{
			FolderBrowserDialog dialog = new FolderBrowserDialog();

			dialog.Description = "Vælg en folder. De eksporterede filer vil blive gemt i denne folder.";
			dialog.SelectedPath = this.textBoxExportFolder.Text;
			dialog.ShowNewFolderButton = true;

			DialogResult result = dialog.ShowDialog(this);

			if (result == DialogResult.OK)
			{
				this.textBoxExportFolder.Text = dialog.SelectedPath;
			}
		}

		private void mButtonBrowseCompressed_Click(object sender, EventArgs e)
		{
			SaveFileDialog dialog = new SaveFileDialog();

			dialog.AddExtension = true;
			dialog.CheckPathExists = true;
			dialog.DefaultExt = "zip";
			dialog.FileName = this.textBoxCompressedFileName.Text;
			dialog.Filter = "Zip files (*.zip)|*.zip";
			dialog.FilterIndex = 0;

			// Only an empty zip name makes the dialog open in the export folder. Otherwise the
			// dialog is seeded just with the current text.
			if (this.textBoxCompressedFileName.Text.Length == 0)
			{
				dialog.InitialDirectory = this.textBoxExportFolder.Text;
			}

			dialog.OverwritePrompt = true;
			dialog.SupportMultiDottedExtensions = true;
			dialog.Title = "Komprimeret fil";
			dialog.ValidateNames = true;

			DialogResult result = dialog.ShowDialog(this);

			if (result == DialogResult.OK)
			{
				this.textBoxCompressedFileName.Text = dialog.FileName;
			}
		}

		/// <summary>
		/// Exports the journal to the selected location.
		/// </summary>
		private void ButtonExport_Click(object sender, EventArgs e)
		{
			// With no rows, only a warning is shown and no thread is started.
			if (this.listViewPatients.Items.Count > 0)
			{
				// Disabled so a second export cannot start while one is running.
				// OnExportThreadDone re-enables it.
				this.buttonExport.Enabled = false;

				JournalExportThreadArgument arguments = new JournalExportThreadArgument();

				arguments.ExportListItems = new List<ExportListItem>();
				arguments.Compress = this.checkBoxCompress.Checked;
				arguments.CompressFileName = this.textBoxCompressedFileName.Text;
				arguments.EksportDirectory = this.textBoxExportFolder.Text;
				arguments.EksportFileName = this.textBoxExportFileName.Text;

				foreach (ListViewItem item in this.listViewPatients.Items)
				{
					// Each row's Tag holds its ExportListItem; ExportListItemViewFormat reads the
					// same Tag.
					arguments.ExportListItems.Add((ExportListItem)item.Tag);
				}

				JournalExportThread exportThread = new JournalExportThread();
				// The handler is attached before Execute so a done notification cannot be raised
				// with no handler attached.
				exportThread.ThreadDone += new JournalExportThreadDoneEventHandler(this.OnExportThreadDone);
				exportThread.Execute(arguments);

				if (this.Start != null)
				{
					this.Start(this, new EventArgs());
				}
			}
			else
			{
                DialogResult result = MessageBox.Show(this, "Brug Søg knappen til at finde de patienter der skal eksporteres.",
                                   "Journal eksport", MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}
		}
		/// <summary>
		/// Handles three outcomes. A thread exception is rethrown. A successful result shows a
		/// success message. A failed result rethrows its own exception if it has one, and otherwise
		/// shows a failure message. If both Exception and Result are null, only the finally block
		/// runs.
		/// </summary>
		private void OnExportThreadDone(object sender, JournalExportThreadDoneEventArgs e)
		{
			try
			{
				if (e.Exception != null)
				{
					this.buttonExport.Enabled = true;

					throw e.Exception;
				}
				else if (e.Result != null)
				{
					JournalExportThreadResult result = e.Result;

					// Refilling from the result shows each patient's status after export, and
					// non-Ok rows turn red.
					this.listViewPatients.Populate(result.ExportListItems, new ExportListItemViewFormat());

					StringBuilder message = new StringBuilder();

					if (result.Success == true)
					{
						message.Append("Eksporten lykkedes");
					}
					else
					{
						if (result.Exception != null)
						{
							throw result.Exception;
						}

						this.buttonExport.Enabled = true;

						message.Append("Exporten lykkedes ikke!");
					}

					DialogResult dialogResult = MessageBox.Show(this, message.ToString(), "Journal eksport", MessageBoxButtons.OK, MessageBoxIcon.Information);
				}
			}
			finally
			{
				// Runs on every path, including rethrows, so the button and the Stop notification
				// never stay stuck.
				this.buttonExport.Enabled = true;

				if (this.Stop != null) { this.Stop(this, new EventArgs()); }
			}
		}

		/// <summary>
		/// Works only while the export button is enabled, which is never during a running export.
		/// Each selected non-Ok row gets its own message box.
		/// </summary>
		private void mListViewPatients_DoubleClick(object sender, EventArgs e)
		{
			if (this.buttonExport.Enabled && this.listViewPatients.SelectedItems != null)
			{
				foreach (var item in this.listViewPatients.SelectedItems)
				{
					ExportListItem exportListItem = (ExportListItem)((CleverListViewItem)item).Tag;

					if (exportListItem.Status != ExportListStatus.Ok)
					{
						string message = "";

						switch (exportListItem.Status)
						{
							case ExportListStatus.DentistMissingAuthorization:
								// For this status, Additional is expected to be an ArrayList of
								// DentistObject. Each one yields a line such as "Behandler 12: "
								// followed by its name.
								ArrayList dentists = (ArrayList)exportListItem.Additional;
								StringBuilder sb = new StringBuilder();

								sb.AppendLine("Følgende behandlere mangler autorisations ID:");
								sb.AppendLine();

								foreach (DentistObject dentist in dentists)
								{
									sb.Append("Behandler ").Append(dentist.DentistId).Append(": ").AppendLine(dentist.Name);
								}

								message = sb.ToString();
								break;
						}

						// Statuses other than DentistMissingAuthorization leave the message empty,
						// so the box shows no text.
						DialogResult dialogResult = MessageBox.Show(this, message, "Journalimport information",
							MessageBoxButtons.OK, MessageBoxIcon.Information);
					}
				}
			}
		}
		#endregion
		#region Component Designer generated code
		/// <summary>
		/// Disposes the designer's component container before the base control cleans up.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(JournalExport));
			this.groupBox1 = new PrireRel.Controls.GroupBox();
			this.label6 = new PrireRel.Controls.Label();
			this.buttonSearch = new PrireRel.Controls.Button();
			this.listViewPatients = new PrireRel.Controls.ListView();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
			this.groupBox2 = new PrireRel.Controls.GroupBox();
			this.label3 = new PrireRel.Controls.Label();
			this.label2 = new PrireRel.Controls.Label();
			this.textBoxExportFileName = new PrireRel.Controls.TextBox();
			this.label1 = new PrireRel.Controls.Label();
			this.buttonBrowse = new PrireRel.Controls.Button();
			this.textBoxExportFolder = new PrireRel.Controls.TextBox();
			this.buttonExport = new PrireRel.Controls.Button();
			this.groupBox3 = new PrireRel.Controls.GroupBox();
			this.label5 = new PrireRel.Controls.Label();
			this.buttonBrowseCompressed = new PrireRel.Controls.Button();
			this.textBoxCompressedFileName = new PrireRel.Controls.TextBox();
			this.checkBoxCompress = new PrireRel.Controls.CheckBox();
			this.label4 = new PrireRel.Controls.Label();
			this.groupBox1.SuspendLayout();
			this.groupBox2.SuspendLayout();
			this.groupBox3.SuspendLayout();
			this.SuspendLayout();
			// 
			// groupBox1
			// 
			this.groupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.groupBox1.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
			this.groupBox1.Controls.Add(this.label6);
			this.groupBox1.Controls.Add(this.buttonSearch);
			this.groupBox1.Controls.Add(this.listViewPatients);
			this.groupBox1.Location = new System.Drawing.Point(0, 0);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(644, 371);
			this.groupBox1.TabIndex = 0;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Patienter";
			// 
			// label6
			// 
			this.label6.BackColor = System.Drawing.Color.Transparent;
			this.label6.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label6.Location = new System.Drawing.Point(7, 27);
			this.label6.Name = "label6";
			this.label6.Size = new System.Drawing.Size(565, 36);
			this.label6.TabIndex = 3;
			this.label6.Text = "Brug Søg til at vælge de patienter der skal eksporteres. Flere patienter kan eksporteres samtidigt. Hvis nogen patienter får en rød status kan du dobbeltklikke på listen og få mere information.";
			// 
			// buttonSearch
			// 
			this.buttonSearch.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.buttonSearch.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
			this.buttonSearch.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonSearch.Location = new System.Drawing.Point(578, 22);
			this.buttonSearch.Name = "buttonSearch";
			this.buttonSearch.Size = new System.Drawing.Size(59, 20);
			this.buttonSearch.TabIndex = 0;
			this.buttonSearch.Text = "&Søg";
			this.buttonSearch.UseVisualStyleBackColor = true;
			this.buttonSearch.Click += new System.EventHandler(this.ButtonSearch_Click);
			// 
			// listViewPatients
			// 
			this.listViewPatients.AllowColumnToggling = false;
			this.listViewPatients.AltColor1 = System.Drawing.Color.FromArgb(255, 255, 255);
			this.listViewPatients.AltColor2 = System.Drawing.Color.FromArgb(240, 240, 255);
			this.listViewPatients.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.listViewPatients.CheckChangeOnDoubleClick = true;
			this.listViewPatients.CheckedDataObjects = (ArrayList)resources.GetObject("mListViewPatients.CheckedDataObjects");
			this.listViewPatients.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
				this.columnHeader1,
				this.columnHeader2,
				this.columnHeader3,
				this.columnHeader4});
			this.listViewPatients.ConfigName = "";
			this.listViewPatients.DataList = null;
			this.listViewPatients.DefaultSortedColumnIndex = 0;
			this.listViewPatients.EnableSearch = false;
			this.listViewPatients.Font = new System.Drawing.Font("Verdana", 8F);
			this.listViewPatients.FullRowSelect = true;
			this.listViewPatients.GridLines = true;
			this.listViewPatients.ListViewFormat = null;
			this.listViewPatients.Location = new System.Drawing.Point(7, 66);
			this.listViewPatients.Name = "listViewPatients";
			this.listViewPatients.SelectedDataObject = null;
			this.listViewPatients.SelectedDataObjects = (ArrayList)resources.GetObject("mListViewPatients.SelectedDataObjects");
			this.listViewPatients.Size = new System.Drawing.Size(630, 269);
			this.listViewPatients.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.listViewPatients.StatusMessageHandler = null;
			this.listViewPatients.TabIndex = 1;
			this.listViewPatients.UseColoredList = false;
			this.listViewPatients.UseCompatibleStateImageBehavior = false;
			this.listViewPatients.View = System.Windows.Forms.View.Details;
			this.listViewPatients.DoubleClick += new System.EventHandler(this.mListViewPatients_DoubleClick);
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "CPR";
			this.columnHeader1.Width = 95;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "Fornavn";
			this.columnHeader2.Width = 150;
			// 
			// columnHeader3
			// 
			this.columnHeader3.Text = "Efternavn";
			this.columnHeader3.Width = 276;
			// 
			// columnHeader4
			// 
			this.columnHeader4.Text = "Status";
			this.columnHeader4.Width = 220;
			// 
			// groupBox2
			// 
			this.groupBox2.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.groupBox2.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
			this.groupBox2.Controls.Add(this.label3);
			this.groupBox2.Controls.Add(this.label2);
			this.groupBox2.Controls.Add(this.textBoxExportFileName);
			this.groupBox2.Controls.Add(this.label1);
			this.groupBox2.Controls.Add(this.buttonBrowse);
			this.groupBox2.Controls.Add(this.textBoxExportFolder);
			this.groupBox2.Location = new System.Drawing.Point(0, 353);
			this.groupBox2.Name = "groupBox2";
			this.groupBox2.Size = new System.Drawing.Size(644, 149);
			this.groupBox2.TabIndex = 1;
			this.groupBox2.TabStop = false;
			this.groupBox2.Text = "Eksportfiler";
			// 
			// label3
			// 
			this.label3.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.label3.BackColor = System.Drawing.Color.Transparent;
			this.label3.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label3.Location = new System.Drawing.Point(489, 21);
			this.label3.Name = "label3";
			this.label3.Size = new System.Drawing.Size(148, 122);
			this.label3.TabIndex = 5;
			this.label3.Text = "Følgende felter kan benyttes:\r\n[cpr] - CPR nummer\r\n[fornavn] - Fornavn\r\n[efternavn] - Efternavn\r\n[dato] - Dags dato\r\n[nummer] - Løbenummer";
			// 
			// label2
			// 
			this.label2.BackColor = System.Drawing.Color.Transparent;
			this.label2.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label2.Location = new System.Drawing.Point(7, 76);
			this.label2.Name = "label2";
			this.label2.Size = new System.Drawing.Size(387, 18);
			this.label2.TabIndex = 4;
			this.label2.Text = "Angiv navnet på de eksporterede journaler:";
			// 
			// textBoxExportFileName
			// 
			this.textBoxExportFileName.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxExportFileName.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxExportFileName.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.textBoxExportFileName.Location = new System.Drawing.Point(7, 97);
			this.textBoxExportFileName.Name = "textBoxExportFileName";
			this.textBoxExportFileName.Size = new System.Drawing.Size(387, 20);
			this.textBoxExportFileName.TabIndex = 3;
			this.textBoxExportFileName.Text = "Journal [cpr].[dato].xml";
			// 
			// label1
			// 
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label1.Location = new System.Drawing.Point(7, 23);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(387, 18);
			this.label1.TabIndex = 2;
			this.label1.Text = "Angiv hvor de eksporterede journaler skal gemmes:";
			// 
			// buttonBrowse
			// 
			this.buttonBrowse.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.buttonBrowse.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
			this.buttonBrowse.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonBrowse.Location = new System.Drawing.Point(400, 44);
			this.buttonBrowse.Name = "buttonBrowse";
			this.buttonBrowse.Size = new System.Drawing.Size(83, 20);
			this.buttonBrowse.TabIndex = 1;
			this.buttonBrowse.Text = "&Gennemse";
			this.buttonBrowse.UseVisualStyleBackColor = true;
			this.buttonBrowse.Click += new System.EventHandler(this.ButtonBrowse_Click);
			// 
			// textBoxExportFolder
			// 
			this.textBoxExportFolder.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxExportFolder.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxExportFolder.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.textBoxExportFolder.Location = new System.Drawing.Point(7, 44);
			this.textBoxExportFolder.Name = "textBoxExportFolder";
			this.textBoxExportFolder.Size = new System.Drawing.Size(387, 20);
			this.textBoxExportFolder.TabIndex = 0;
			this.textBoxExportFolder.Text = "c:\\";
			// 
			// buttonExport
			// 
			this.buttonExport.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
			this.buttonExport.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
			this.buttonExport.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonExport.Location = new System.Drawing.Point(537, 607);
			this.buttonExport.Name = "buttonExport";
			this.buttonExport.Size = new System.Drawing.Size(104, 20);
			this.buttonExport.TabIndex = 6;
			this.buttonExport.Text = "&Eksporter";
			this.buttonExport.UseVisualStyleBackColor = true;
			this.buttonExport.Click += new System.EventHandler(this.ButtonExport_Click);
			// 
			// groupBox3
			// 
			this.groupBox3.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.groupBox3.BackColor = System.Drawing.Color.FromArgb(242, 248, 253);
			this.groupBox3.Controls.Add(this.label5);
			this.groupBox3.Controls.Add(this.buttonBrowseCompressed);
			this.groupBox3.Controls.Add(this.textBoxCompressedFileName);
			this.groupBox3.Controls.Add(this.checkBoxCompress);
			this.groupBox3.Controls.Add(this.label4);
			this.groupBox3.Location = new System.Drawing.Point(0, 483);
			this.groupBox3.Name = "groupBox3";
			this.groupBox3.Size = new System.Drawing.Size(644, 118);
			this.groupBox3.TabIndex = 7;
			this.groupBox3.TabStop = false;
			this.groupBox3.Text = "Komprimering";
			// 
			// label5
			// 
			this.label5.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.label5.BackColor = System.Drawing.Color.Transparent;
			this.label5.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label5.Location = new System.Drawing.Point(489, 22);
			this.label5.Name = "label5";
			this.label5.Size = new System.Drawing.Size(148, 85);
			this.label5.TabIndex = 7;
			this.label5.Text = "Følgende felter kan benyttes:\r\n[dato] - Dags dato\r\n";
			// 
			// buttonBrowseCompressed
			// 
			this.buttonBrowseCompressed.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
			this.buttonBrowseCompressed.BackColor = System.Drawing.Color.FromArgb(231, 243, 255);
			this.buttonBrowseCompressed.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonBrowseCompressed.Location = new System.Drawing.Point(400, 84);
			this.buttonBrowseCompressed.Name = "buttonBrowseCompressed";
			this.buttonBrowseCompressed.Size = new System.Drawing.Size(83, 20);
			this.buttonBrowseCompressed.TabIndex = 6;
			this.buttonBrowseCompressed.Text = "Genne&mse";
			this.buttonBrowseCompressed.UseVisualStyleBackColor = true;
			this.buttonBrowseCompressed.Click += new System.EventHandler(this.mButtonBrowseCompressed_Click);
			// 
			// textBoxCompressedFileName
			// 
			this.textBoxCompressedFileName.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
			this.textBoxCompressedFileName.Font = new System.Drawing.Font("Verdana", 8F);
			this.textBoxCompressedFileName.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
			this.textBoxCompressedFileName.Location = new System.Drawing.Point(7, 84);
			this.textBoxCompressedFileName.Name = "textBoxCompressedFileName";
			this.textBoxCompressedFileName.Size = new System.Drawing.Size(387, 20);
			this.textBoxCompressedFileName.TabIndex = 2;
			this.textBoxCompressedFileName.Text = "c:\\Journal.[dato].zip";
			// 
			// checkBoxCompress
			// 
			this.checkBoxCompress.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxCompress.Checked = true;
			this.checkBoxCompress.CheckState = System.Windows.Forms.CheckState.Checked;
			this.checkBoxCompress.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxCompress.Font = new System.Drawing.Font("Verdana", 8F);
			this.checkBoxCompress.Location = new System.Drawing.Point(7, 54);
			this.checkBoxCompress.Name = "checkBoxCompress";
			this.checkBoxCompress.Size = new System.Drawing.Size(387, 24);
			this.checkBoxCompress.TabIndex = 1;
			this.checkBoxCompress.Text = "&Komprimer eksporterede filer";
			this.checkBoxCompress.UseVisualStyleBackColor = false;
			this.checkBoxCompress.CheckedChanged += new System.EventHandler(this.mCheckBoxCompress_CheckedChanged);
			// 
			// label4
			// 
			this.label4.BackColor = System.Drawing.Color.Transparent;
			this.label4.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
			this.label4.Location = new System.Drawing.Point(7, 22);
			this.label4.Name = "label4";
			this.label4.Size = new System.Drawing.Size(431, 34);
			this.label4.TabIndex = 0;
			this.label4.Text = "Komprimering kan bruges til at samle alle de eksporterede filer i en enkelt fil. \r\nDet er en fordel når der skal eksporteres mere end én journal samtidigt.";
			// 
			// JournalExport
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.Controls.Add(this.groupBox3);
			this.Controls.Add(this.groupBox2);
			this.Controls.Add(this.buttonExport);
			this.Controls.Add(this.groupBox1);
			this.Name = "JournalExport";
			this.Size = new System.Drawing.Size(644, 630);
			this.groupBox1.ResumeLayout(false);
			this.groupBox2.ResumeLayout(false);
			this.groupBox2.PerformLayout();
			this.groupBox3.ResumeLayout(false);
			this.groupBox3.PerformLayout();
			this.ResumeLayout(false);
		}
		#endregion
		#region Subclasses
		/// <summary>
		/// Fills one list row from the ExportListItem in its Tag. Values are picked by each
		/// column's lower-cased header text and passed to CLVI.Populate as two parallel lists.
		/// </summary>
		private class ExportListItemViewFormat : ListViewFormat
		{
			public override void Populate(CleverListViewItem CLVI)
			{
				ExportListItem exportListItem = (ExportListItem)CLVI.Tag;
				ArrayList items = new ArrayList();
				ArrayList data = new ArrayList();

				string status = "";

				switch (exportListItem.Status)
				{
					case ExportListStatus.Ok:
						status = "Ok";
						break;
					case ExportListStatus.DentistMissingAuthorization:
						status = "Behandler mangler autorisations ID";
						break;
				}

				// Any non-Ok status paints the row red, which matches the on-screen hint to
				// double-click red rows.
				if (exportListItem.Status != ExportListStatus.Ok)
				{
					CLVI.ForeColor = System.Drawing.Color.Red;
				}

				// Columns are matched by header text. A header whose text matches no case gets no
				// value in either list.
				foreach (ColumnHeader h in this.ListView.Columns)
				{
					switch (h.Text.ToLower())
					{
						case "cpr":
							// Shows the CPR split after six characters, so "0101901234" becomes
							// "010190-1234", while the second list keeps the raw value. A CPR
							// shorter than ten characters makes Substring throw.
							data.Add(exportListItem.CPR.Substring(0, 6) + "-" + exportListItem.CPR.Substring(6, 4));
							items.Add(exportListItem.CPR);
							break;
						case "fornavn":
							data.Add(exportListItem.FirstName);
							items.Add(exportListItem.FirstName);
							break;
						case "efternavn":
							data.Add(exportListItem.LastName);
							items.Add(exportListItem.LastName);
							break;
						case "status":
							data.Add(status);
							items.Add(status);
							break;
					}
				}
				CLVI.Populate(data, items);
			}
		}
		#endregion
	}
}
