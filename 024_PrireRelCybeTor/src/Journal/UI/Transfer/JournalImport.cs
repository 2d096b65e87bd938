/*
 * Lets the user pick journal files, previews each one in a list and then imports the valid ones.
 * FillFilesListView starts a BackgroundWorker whose DoWork parses each chosen file, looks up the
 * patient by CPR and builds one ImportListItem with a status per file, then fills the list on the
 * UI thread. ButtonImporter_Click gathers the rows marked Ok, hands them to JournalImportThread
 * and raises Start. JournalImportThread_ThreadDone refills the list from the result, reports the
 * outcome, re-enables the button and raises Stop. Clicking Browse while the list is filling
 * cancels the worker, and the dialog reopens once it completes.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using PrireRel.Configuration;
using PrireRel.Controls;
using PrireRel.Controls.Interfaces;
using PrireRel.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.Transfer.UI;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema;
using PrireRel.CybeTor.Journal.Transfer.UI.Schema.ComplexTypes.GEpjTypes;
using PrireRel.CybeTor.Journal.UI.Transfer.Threads;
using PrireRel.CybeTor.Patient.BM;
using PrireRel.CybeTor.Patient.DL;

namespace PrireRel.CybeTor.Journal.UI.Transfer
{
	// Klassen sørger for at preview oplsynger af xml filer som indeholder journaldata.
	public class JournalImport : UserControl
	{
		// Delegates
		delegate void PopulateListView(PrireRel.Controls.ListView listView, ArrayList al);

		// Events
		internal event EventHandler Start;
		/// <summary>
		/// Stop is raised from the finally block of the import-done handler, so it follows a
		/// finished import whether it succeeded, failed or threw.
		/// </summary>
		internal event EventHandler Stop;

		// Privates
		private BackgroundWorker backgroundWorkerFillListView;
		/// <summary>
		/// True from FillFilesListView until the worker's completion handler runs; Browse clicks in
		/// that window cancel the fill instead of opening a dialog.
		/// </summary>
		private bool isFillingListView = false;
		/// <summary>
		/// Deferred request to reopen the file dialog, honoured by the worker's completion handler
		/// after a cancelled fill.
		/// </summary>
		private bool showOpenFileDialog;

		private System.ComponentModel.IContainer components;
		private PrireRel.Controls.GroupBox groupBox1;
		internal PrireRel.Controls.Button buttonImporter;
		private PrireRel.Controls.Button buttonBrowse;
		private PrireRel.Controls.ListView listViewFiles;
		private System.Windows.Forms.ColumnHeader columnHeader1;
		private System.Windows.Forms.ColumnHeader columnHeader2;
		private System.Windows.Forms.ColumnHeader columnHeader3;
		private System.Windows.Forms.ColumnHeader columnHeader4;
		private System.Windows.Forms.ColumnHeader columnHeader5;
		private PrireRel.Controls.Label label1;
		private PrireRel.Controls.CheckBox checkBoxCreateUsers;

		/// <summary>
		/// Constructor.
		/// </summary>
		public JournalImport()
		{
			InitializeComponent();
		}

		// Knaptrykhandlere
		private void ButtonBrowse_Click(object sender, EventArgs e)
		{
            if (isFillingListView)
            {
                showOpenFileDialog = true;
                if (backgroundWorkerFillListView != null)
                {
                    // CancelAsync only sets a flag; DoWork checks it before each file, and the
                    // completion handler then calls BrowseForFiles because showOpenFileDialog is
                    // set.
                    backgroundWorkerFillListView.CancelAsync();
                }
            }
            else
            {
                BrowseForFiles();
            }
        }

        // Knapfunktioner
        private void BrowseForFiles()
        {
            // Cleared first so a later fill completing does not reopen the dialog a second time.
            showOpenFileDialog = false;

            // Bemærk, når der skal tilføjes flere filformater, skal nedenstående også ændres i metoden Forloeb readFile.
            OpenFileDialog ofd = new OpenFileDialog 
            {
                CheckFileExists = true, 
                CheckPathExists = true, 
                Filter = "XML Filer (*.xml)|*.xml|Komprimerede Filer (*.zip)|*.zip|Alle Filer (*.*)|*.*", 
                FilterIndex = 0, 
                Multiselect = true, 
                Title = "Vælg importfiler", 
                ValidateNames = true
            };

            // On Cancel the current list is left as it was.
            if (ofd.ShowDialog(this) == DialogResult.OK)
            {
                FillFilesListView(ofd);
            }
        }

        private void FillFilesListView(OpenFileDialog ofd)
        {
            // Set before the list is cleared so a Browse click during the fill takes the cancel
            // path.
            isFillingListView = true;
            listViewFiles.Items.Clear();

            backgroundWorkerFillListView = new BackgroundWorker
            {
                WorkerReportsProgress = true,
                WorkerSupportsCancellation = true
            };

            backgroundWorkerFillListView.DoWork += new DoWorkEventHandler(OnFillListViewThread_DoWork);
            backgroundWorkerFillListView.ProgressChanged += new ProgressChangedEventHandler(OnFillListViewThread_ProgressChanged);
            backgroundWorkerFillListView.RunWorkerCompleted += new RunWorkerCompletedEventHandler(OnFillListViewThread_RunWorkerCompleted);

            // DoWork unpacks this array by position: index 0 is the list view, index 1 the file
            // names.
            backgroundWorkerFillListView.RunWorkerAsync(new object[] {listViewFiles, ofd.FileNames});
        }

        private void ButtonImporter_Click(object sender, EventArgs e)
        {
            if (listViewFiles.Items.Count > 0)
            {
                // Disabled until JournalImportThread_ThreadDone re-enables it; the double-click
                // details also check this flag.
                buttonImporter.Enabled = false;

                JournalImportThreadArgument jita = new JournalImportThreadArgument();

                // The checkbox is hidden and starts checked, so unless it is changed elsewhere
                // this passes true.
                jita.CreateUsers = checkBoxCreateUsers.Checked;
                jita.ImportListItems = new List<ImportListItem>();

                foreach (System.Windows.Forms.ListViewItem lvi in listViewFiles.Items)
                {
                    // Only rows marked Ok are imported. For example, with three files where one
                    // patient is missing and one file failed to parse, only one item is sent.
                    if (((ImportListItem)lvi.Tag).Status == ImportListStatus.Ok)
                    {
                        jita.ImportListItems.Add((ImportListItem)lvi.Tag);
                    }
                }

                if (jita.ImportListItems.Count > 0)
                {
                    JournalImportThread jit = new JournalImportThread();
                    jit.ThreadDone += new JournalImportThreadDoneEventHandler(JournalImportThread_ThreadDone);
                    jit.Execute(jita);
                    
                    if (Start != null)
                    {
                        Start(this, new EventArgs());
                    }
                }
                else
                {
                    MessageBox.Show(this, "Der er ingen validerede journaler der kan importeres.", "Journal import", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            else
            {
                MessageBox.Show(this, "Brug Gennemse knappen til at finde de filer der skal importeres.", "Journal import", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

		// Event handlers
		private void JournalImportThread_ThreadDone(object sender, JournalImportThreadDoneEventArgs e)
		{
			// The import thread reports from another thread, so the call is queued onto the UI
			// thread and this invocation stops; the body then runs once, there.
			if (InvokeRequired)
			{
				BeginInvoke(new JournalImportThreadDoneEventHandler(JournalImportThread_ThreadDone), sender, e);
				return;
			}

			try
			{
				// Reported inside try so the finally still re-enables the button and raises Stop.
				if (e.Exception != null)
				{
					MessageBox.Show(this, e.Exception.Message, "Journal import", MessageBoxButtons.OK, MessageBoxIcon.Error);
					return;
				}

				// Opdater listviewet
				if (listViewFiles.InvokeRequired)
				{
					// The list is rebuilt from the items in the import result, so statuses set
					// during the import replace the preview statuses.
					listViewFiles.Invoke(new PopulateListView(OnPopulateListView), listViewFiles, e.Result.ImportListItems);
				}
				else
				{
					OnPopulateListView(listViewFiles, e.Result.ImportListItems);
				}

				if (e.Result.Success)
				{
					MessageBox.Show(this, "Importen lykkedes", "Journal import", MessageBoxButtons.OK, MessageBoxIcon.Information);
				}
				else
				{
					MessageBox.Show(this, "Importen lykkedes ikke", "Journal import", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
			}
			finally
			{
				buttonImporter.Enabled = true;
				if (Stop != null)
				{
					Stop(this, new EventArgs());
				}
			}
		}

		private void OnFillListViewThread_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
		{
			// RunWorkerCompleted is raised on the UI thread because the worker was started from
			// it, so the flags can be reset here without marshalling.
			isFillingListView = false;
			backgroundWorkerFillListView = null;

			if (showOpenFileDialog)
			{
				BrowseForFiles();
			}
		}

		private void OnFillListViewThread_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
		}

		// Opdaterer listview
		private void OnFillListViewThread_DoWork(object sender, DoWorkEventArgs e)
		{
			// The argument is the object[] built in FillFilesListView.
			object[] args = (object[])e.Argument;

			PrireRel.Controls.ListView mListViewFiles = (PrireRel.Controls.ListView)args[0];
			String[] mFiles = (String[])args[1];

			ArrayList al = new ArrayList();

			foreach (String filename in mFiles)
			{
				// Checked before each file, so a file already being parsed finishes first.
				// Population happens only after the loop, so a cancelled fill leaves the cleared
				// list empty: cancelling during the third of five files shows no rows.
				if (((BackgroundWorker)sender).CancellationPending)
				{
					e.Cancel = true;
					return;
				}

				// Opret import item
				ImportListItem ili = new ImportListItem();
				ili.Filename = filename;
				// Added before parsing. If the parse throws, the row is kept with status
				// ExceptionCaught.
				al.Add(ili);

				try
				{

				// Fortolk filen
				XmlDocument xmlDoc = new XmlDocument();
				// With no resolver, external DTDs or entities referenced by the file are not
				// fetched while loading.
				xmlDoc.XmlResolver = null;
				xmlDoc.Load(filename);

				// Vi forsøger at læse journalen
				Forloeb mForloeb = (Forloeb)AbstractNode.Read((XmlElement)xmlDoc.GetElementsByTagName("forloeb")[0]); 

				// Opdater informationer om patienten
				ili.CPR = mForloeb.PatientID.Vaerdi.Value;

                PatientObject mPatient = PatientHelper.GetPatientByCPR(mForloeb.PatientID.Vaerdi.Value);
                
                // A missing patient gets empty names and PatientMissing, which keeps the row out
                // of the import.
                if (mPatient == null) 
				{
					ili.FirstName = "";
					ili.LastName = "";
					ili.Status = ImportListStatus.PatientMissing;
				}
				else 
				{
					ili.FirstName = mPatient.Firstname;
					ili.LastName = mPatient.Lastname;
					ili.Status = ImportListStatus.Ok;
				}
				}
				catch (Exception ex)
				{
					// The exception is kept in Additional; the double-click handler casts it back
					// to Exception and lists it with its inner exceptions.
					ili.Status = ImportListStatus.ExceptionCaught;
					ili.Additional = ex;
				}
			}

			// Opdater listen
			if (mListViewFiles.InvokeRequired)
			{
				mListViewFiles.Invoke(new PopulateListView(OnPopulateListView), mListViewFiles, al);
			}
			else
			{
				OnPopulateListView(mListViewFiles, al);
			}
		}

		private void OnPopulateListView(PrireRel.Controls.ListView listView, ArrayList al)
		{
			listView.Populate(al, new ImportListItemFormat());
		}

		/// <summary>
		/// Turns an ImportListItem into row cells by matching each column's header text, so headers
		/// renamed in InitializeComponent lose their values.
		/// </summary>
		private class ImportListItemFormat : ListViewFormat
		{
			public override void Populate(CleverListViewItem CLVI)
			{
				ImportListItem ili = (ImportListItem) CLVI.Tag;

				ArrayList checkedItems = new ArrayList();
				ArrayList selectedItems = new ArrayList();

				string statusText = "";

				// Statuses not listed here leave the status text empty. DentistMissing and
				// SKSMissing are never assigned by the parsing in this class.
				switch (ili.Status)
				{
					case ImportListStatus.Ok:
						statusText = "Ok!";
						break;
					case ImportListStatus.PatientMissing:
						statusText = "Patienten findes ikke!";
						break;
					case ImportListStatus.DentistMissing:
						statusText = "Behandler findes ikke!";
						break;
					case ImportListStatus.SKSMissing:
						statusText = "SKS kode mangler!";
						break;
					case ImportListStatus.ExceptionCaught:
						statusText = "Fejlede!";
						break;
				}

				// Every status other than Ok is shown in red; the instruction label points the
				// user to double-click these rows.
				if (ili.Status != ImportListStatus.Ok)
				{
					CLVI.ForeColor = Color.Red;
				}

				foreach (System.Windows.Forms.ColumnHeader ch in ListView.Columns)
				{
					// Comparison is on the lower-cased header text, such as "Fornavn" becoming
					// "fornavn". The same value goes into both the checked and the selected lists.
					switch (ch.Text.ToLower())
					{
						case "fil": 
							checkedItems.Add(ili.Filename);
							selectedItems.Add(ili.Filename);
							break;

						case "cpr": 
							checkedItems.Add(ili.CPR);
							selectedItems.Add(ili.CPR);
							break;

						case "fornavn":
							checkedItems.Add(ili.FirstName);
							selectedItems.Add(ili.FirstName);
							break;

						case "efternavn":
							checkedItems.Add(ili.LastName);
							selectedItems.Add(ili.LastName);
							break;

						case "status":
							checkedItems.Add(statusText);
							selectedItems.Add(statusText);
							break;
					}
				}

				CLVI.Populate(checkedItems, selectedItems);
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Lays out the controls. The five column header texts set here are the keys the format
		/// class matches on.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(JournalImport));
			this.groupBox1 = new PrireRel.Controls.GroupBox();
            this.checkBoxCreateUsers = new PrireRel.Controls.CheckBox();
			this.label1 = new PrireRel.Controls.Label();
			this.buttonBrowse = new PrireRel.Controls.Button();
			this.listViewFiles = new PrireRel.Controls.ListView();
			this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
			this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
			this.buttonImporter = new PrireRel.Controls.Button();
			this.groupBox1.SuspendLayout();
			this.SuspendLayout();
			// 
			// groupBox1
			// 
			this.groupBox1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(242)), ((System.Byte)(248)), ((System.Byte)(253)));
            this.groupBox1.Controls.Add(this.checkBoxCreateUsers);
			this.groupBox1.Controls.Add(this.label1);
			this.groupBox1.Controls.Add(this.buttonBrowse);
			this.groupBox1.Controls.Add(this.listViewFiles);
			this.groupBox1.Location = new System.Drawing.Point(0, 0);
			this.groupBox1.Name = "groupBox1";
			this.groupBox1.Size = new System.Drawing.Size(823, 601);
			this.groupBox1.TabIndex = 0;
			this.groupBox1.TabStop = false;
			this.groupBox1.Text = "Importfiler";
			// 
			// checkBoxCreateUsers
			// 
			this.checkBoxCreateUsers.Anchor = ((System.Windows.Forms.AnchorStyles) ((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
			this.checkBoxCreateUsers.BackColor = System.Drawing.Color.Transparent;
			this.checkBoxCreateUsers.Checked = true;
			this.checkBoxCreateUsers.CheckState = System.Windows.Forms.CheckState.Checked;
			this.checkBoxCreateUsers.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.checkBoxCreateUsers.Font = new System.Drawing.Font("Verdana", 8F);
			this.checkBoxCreateUsers.Location = new System.Drawing.Point(7, 568);
			this.checkBoxCreateUsers.Name = "checkBoxCreateUsers";
			this.checkBoxCreateUsers.Size = new System.Drawing.Size(809, 24);
			this.checkBoxCreateUsers.TabIndex = 3;
			this.checkBoxCreateUsers.Text = "Opret automatisk manglende brugere?";
			this.checkBoxCreateUsers.UseVisualStyleBackColor = false;
            this.checkBoxCreateUsers.Visible = false;
			// 
			// label1
			// 
			this.label1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
			this.label1.BackColor = System.Drawing.Color.Transparent;
			this.label1.ForeColor = System.Drawing.Color.FromArgb(((System.Byte)(85)), ((System.Byte)(85)), ((System.Byte)(85)));
			this.label1.Location = new System.Drawing.Point(7, 22);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(721, 36);
			this.label1.TabIndex = 2;
			this.label1.Text = "Tryk på Gennemse og vælg de filer der indeholder patienterne der skal importeres." +
				" Hvis nogen af patienterne i listen får en rød status kan du dobbeltklikke på li" +
				"nien og få mere information.";
			// 
			// buttonBrowse
			// 
			this.buttonBrowse.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonBrowse.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonBrowse.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonBrowse.Location = new System.Drawing.Point(734, 35);
			this.buttonBrowse.Name = "buttonBrowse";
			this.buttonBrowse.Size = new System.Drawing.Size(82, 20);
			this.buttonBrowse.TabIndex = 1;
			this.buttonBrowse.Text = "&Gennemse";
			this.buttonBrowse.UseVisualStyleBackColor = true;
			this.buttonBrowse.Click += new System.EventHandler(this.ButtonBrowse_Click);
			// 
			// listViewFiles
			// 
			this.listViewFiles.AllowColumnSort = true;
			this.listViewFiles.AllowColumnToggling = false;
			this.listViewFiles.AltColor1 = System.Drawing.Color.FromArgb(((System.Byte)(255)), ((System.Byte)(255)), ((System.Byte)(255)));
			this.listViewFiles.AltColor2 = System.Drawing.Color.FromArgb(((System.Byte)(240)), ((System.Byte)(240)), ((System.Byte)(255)));
			this.listViewFiles.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
			this.listViewFiles.CheckChangeOnDoubleClick = true;
			this.listViewFiles.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("mListViewFiles.CheckedDataObjects")));
			this.listViewFiles.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3,
            this.columnHeader4,
            this.columnHeader5});
			this.listViewFiles.ConfigName = "";
			this.listViewFiles.DataList = null;
			this.listViewFiles.DefaultSortedColumnIndex = 0;
			this.listViewFiles.EnableSearch = false;
			this.listViewFiles.FitToPage = false;
			this.listViewFiles.Font = new System.Drawing.Font("Verdana", 8F);
			this.listViewFiles.FullRowSelect = true;
			this.listViewFiles.GridLines = true;
			this.listViewFiles.ListViewFormat = null;
			this.listViewFiles.Location = new System.Drawing.Point(7, 61);
			this.listViewFiles.Name = "listViewFiles";
			this.listViewFiles.SelectedDataObject = null;
			this.listViewFiles.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("mListViewFiles.SelectedDataObjects")));
			this.listViewFiles.Size = new System.Drawing.Size(809, 501);
			this.listViewFiles.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.listViewFiles.StatusMessageHandler = null;
			this.listViewFiles.TabIndex = 2;
			this.listViewFiles.Title = "";
			this.listViewFiles.UseColoredList = false;
			this.listViewFiles.UseCompatibleStateImageBehavior = false;
			this.listViewFiles.View = System.Windows.Forms.View.Details;
			this.listViewFiles.DoubleClick += new System.EventHandler(this.mListViewFiles_DoubleClick);
			// 
			// columnHeader1
			// 
			this.columnHeader1.Text = "Fil";
            this.columnHeader1.Width = 177;
			// 
			// columnHeader2
			// 
			this.columnHeader2.Text = "CPR";
            this.columnHeader2.Width = 90;
			// 
			// columnHeader3
			// 
			this.columnHeader3.Text = "Fornavn";
            this.columnHeader3.Width = 150;
			// 
			// columnHeader4
			// 
			this.columnHeader4.Text = "Efternavn";
            this.columnHeader4.Width = 196;
			// 
			// columnHeader5
			// 
			this.columnHeader5.Text = "Status";
            this.columnHeader5.Width = 176;
			// 
			// buttonImporter
			// 
			this.buttonImporter.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
			this.buttonImporter.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(231)), ((System.Byte)(243)), ((System.Byte)(255)));
			this.buttonImporter.DialogResult = System.Windows.Forms.DialogResult.None;
			this.buttonImporter.Location = new System.Drawing.Point(673, 607);
			this.buttonImporter.Name = "buttonImporter";
			this.buttonImporter.Size = new System.Drawing.Size(147, 20);
			this.buttonImporter.TabIndex = 3;
			this.buttonImporter.Text = "&Importer";
			this.buttonImporter.UseVisualStyleBackColor = true;
			this.buttonImporter.Click += new System.EventHandler(this.ButtonImporter_Click);
			// 
			// JournalImport
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.Transparent;
			this.Controls.Add(this.buttonImporter);
			this.Controls.Add(this.groupBox1);
			this.Name = "JournalImport";
			this.Size = new System.Drawing.Size(823, 630);
			this.groupBox1.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		private void mListViewFiles_DoubleClick(object sender, EventArgs e)
		{
			// Details are shown only while no import is running.
			if (buttonImporter.Enabled && listViewFiles.SelectedItems != null)
			{
				foreach (object item in listViewFiles.SelectedItems)
				{
					CleverListViewItem li = (CleverListViewItem) item;
					ImportListItem ili = (ImportListItem) li.Tag;
					string text = "";

					switch (ili.Status)
					{
						case ImportListStatus.ExceptionCaught:
							// Expects the Exception stored by DoWork or by the import, and walks
							// InnerException until null, printing type and message for each level.
							Exception ex = (Exception) ili.Additional;
							StringBuilder exSB = new StringBuilder();
							exSB.AppendLine("Følgende fejl blev fanget:");

							while (ex != null)
							{
								exSB.AppendLine().Append("Exception: ").AppendLine(ex.GetType().FullName);
								exSB.Append("Message: ").AppendLine(ex.Message);
								ex = ex.InnerException;
							}

							text = exSB.ToString();
							break;

						case ImportListStatus.SKSMissing:
							StringBuilder sksSB = new StringBuilder();
							sksSB.AppendLine("Følgende SKS koder mangler:");

							// For this status Additional must hold a List<string> of the missing
							// codes.
							List<string> sks = (List<string>) ili.Additional;

							foreach (string s in sks)
							{
								sksSB.AppendLine().Append(s);
							}

							text = sksSB.ToString();
							break;

						case ImportListStatus.Ok:
							text = "Journaldata for " + ili.FirstName + " " + ili.LastName + " (cpr: " + ili.CPR + ") blev korrekt importeret.";
							break;

						// Covers PatientMissing, DentistMissing and any other status without its
						// own case.
						default:
							text = "Ukendt status for import af journal data for " + ili.FirstName + " " + ili.LastName + " (cpr: " + ili.CPR + ").";
							break;
					}

					// One message box is shown for each selected row in turn.
					MessageBox.Show(this, text, "Journalimport information", MessageBoxButtons.OK, MessageBoxIcon.Information);
				}
			}
		}
	}
}
