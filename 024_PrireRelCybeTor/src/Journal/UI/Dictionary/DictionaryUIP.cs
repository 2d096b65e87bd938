/*
 * Runs a searchable term-dictionary picker. It loads a dictionary DataSet and builds a DataTable
 * filter expression from the search text and the checkboxes. Searches run asynchronously through a
 * delegate, and only the newest result is marshalled back onto the control's thread to refill the
 * list view. Selecting a row fills the detail labels and the help-link button. Choosing a term, or
 * cancelling, ends the function through OnFunctionCompletion; a successful choice returns the
 * term's codes.
 */
namespace PrireRel.CybeTor.Journal.UI.Dictionary
{
	using System;
	using System.Data;
	using System.Diagnostics;
	using System.Windows.Forms;
	using PrireRel.General;
	using PrireRel.CybeTor.Framework;
	using PrireRel.Controls;
	using log4net;

	/// <summary>
	/// User-interaction procedure for the term dictionary. 
	/// </summary>
	public class DictionaryUIP : ToolContextUIPBase
	{
		private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		/// <summary>
		/// Created in startFunction, so every member that touches the UI needs startFunction to
		/// have run first.
		/// </summary>
		internal ctrlDictionary ctrl;
		private SearchKlassHandler TargetHandler;
		private AsyncCallback CallbackHandler;
		/// <summary>
		/// Replaced by the data manager's dictionary in LoadDataSet; the empty set here only exists
		/// until then.
		/// </summary>
		private DataSet dsGEpj = new DataSet("GEpj");
		/// <summary>
		/// Incremented for each search started; a finished search whose stamp no longer matches
		/// this value is stale and is dropped.
		/// </summary>
		private volatile int searchSeq;
		private delegate DataRow[] SearchKlassHandler(string SQLCriteria);
		public delegate void UpdateUIHandler(DataRow[] ResultRows);

		#region Constructors
		/// <summary>
		/// Constructor, populate control fields
		/// </summary>
		public DictionaryUIP() : base()
		{
			FunctionID = "M72";
			FunctionName = "BEGREB";
			this.setWrappingContext(enumUIPContext.Tool);
			// Creates the search and callback delegates, which SearchKlass needs before any search
			// can start.
			Init();
		}
		/// <summary>
		/// Returns the keyword's HelpURL item with the id appended, or an empty string if the
		/// keyword is missing or the lookup throws; errors are only logged.
		/// </summary>
		private string getInstructionURL(string sKlassId) 
		{
			string retVal = "";
			//get value for help url key
			try 
			{
				Keyword kw = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("helpUrlKey");
				if (kw != null) 
				{
					retVal = kw.GetItemValue("HelpURL") + sKlassId;
				}
			} 
			catch (Exception exc) 
			{
				log.Error("getInstructionURL failed ", exc);
			}
			return retVal;
		}
		private void LoadDataSet()
		{
			PrireRel.Journal.JournalEntryManager dbm;

			dbm = PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager; 
			dsGEpj = dbm.Dictionary;
		}
		#endregion Constructors


		#region RUP PMA Requirements

		public override void startFunction()
		{
			base.startFunction();
			// The override with arguments builds the whole UI, so the plain start just delegates
			// to it with no filter.
			this.startFunction(null);
		}
		public override void startFunction(FunctionArguments args)
		{
			ctrl = new ctrlDictionary();
			this.MainControl = ctrl;

			// Type checkboxes always rerun the search, while field checkboxes (handled by
			// CheckedChanged) rerun it only when search text is present.
			EventHandler chkHandlerSearch = new EventHandler(CheckedChanged);
			EventHandler chkSearchCriteriaChanged = new EventHandler(SearchConditionsChanged);
			
			ctrl.chkShowKlassDiagnose.CheckedChanged += chkSearchCriteriaChanged;
			ctrl.chkShowKlassIntervention.CheckedChanged += chkSearchCriteriaChanged;
			ctrl.chkShowKlassMateriale.CheckedChanged += chkSearchCriteriaChanged;
			ctrl.chkShowKlassResults.CheckedChanged += chkSearchCriteriaChanged;

			ctrl.chkKlassBegreb.CheckedChanged += chkHandlerSearch;
			ctrl.chkKlassForklaring.CheckedChanged += chkHandlerSearch;
			ctrl.chkKlassNoegleord.CheckedChanged += chkHandlerSearch;
			ctrl.chkKlassSynonym.CheckedChanged += chkHandlerSearch;

			ctrl.txtSearchKlassID.TextChanged += new EventHandler(txtSearchKlassID_TextChanged);
			ctrl.lvEntries.SelectedIndexChanged += new EventHandler(lvEntries_SelectedIndexChanged);
			ctrl.lvEntries.DoubleClick += new EventHandler(this.ButtonOKClicked);
			ctrl.lvEntries.GotFocus += new EventHandler(ctrl_TabIndexChanged);
			ctrl.ButtonLink.Click += new EventHandler(ButtonLink_Click);

			CommandBase menuItem = new CommandBase("&Vælg og returner");
			menuItem.TabIndex = 100; 
			menuItem.Click += new EventHandler(this.ButtonOKClicked);
			base.AddDynamicMenuItem(menuItem);
			// The Enter key and a double-click on the list both act as "select and return".
			base.MenuItemEnterKey = menuItem;

			MenuItemOK = null;
			MenuItemApply = null;
			MenuItemCancel.TabIndex = 101;
			MenuItemCancel.Click += new EventHandler(this.ButtonCancelClicked);

			/* Load the dictionary tables */
			this.LoadDataSet();

			/* Fill arguments */
			DataRow[] dtrResults;
			// The handlers are already attached, so a filter that changes a type checkbox also
			// starts an asynchronous search; the synchronous Select below fills the list right
			// away regardless.
			if (args != null && args.Contains("filter"))
			{
				string sFilter = (string)args["filter"];
				this.ApplyFilterString(sFilter);
			}
			dtrResults = dsGEpj.Tables["Klass"].Select(this.GenerateSQL());
			this.PopulateListView(dtrResults);
		}
		#endregion

		/* Private members */
		void Init()
		{
			TargetHandler = new SearchKlassHandler(this.GetKlassResults);
			CallbackHandler = new AsyncCallback(this.CollectSearchKlassResults);
		}
		/// <summary>
		/// Wraps the LIKE wildcard and bracket characters in brackets so DataTable expressions
		/// treat them literally, e.g. "50%*" becomes "50[%][*]".
		/// </summary>
		private static string EscapeLikeValue(string value)
		{
			System.Text.StringBuilder sb = new System.Text.StringBuilder(value.Length);
			foreach (char ch in value)
			{
				if (ch == '*' || ch == '%' || ch == '[' || ch == ']')
					sb.Append('[').Append(ch).Append(']');
				else
					sb.Append(ch);
			}
			return sb.ToString();
		}
		/// <summary>
		/// Builds "(field group) AND (type group)". With text "hjerte" and only Begreb and Diagnose
		/// checked, the result is "(Begreb='' OR Begreb LIKE '%hjerte%' ) AND
		/// (KlassTypeID='TMTAA01' OR KlassTypeID='' OR KlassTypeID='' OR KlassTypeID='')". The
		/// "=''" terms keep every OR chain syntactically complete whatever is unchecked.
		/// </summary>
		private string GenerateSQL()
		{
			string Criteria = null;

			if(this.ctrl.txtSearchKlassID.Text.Length != 0)
			{
				// Quotes are doubled before escaping so the term stays inside its string literal,
				// e.g. O'Neil becomes O''Neil.
				string searchTerm = EscapeLikeValue(ctrl.txtSearchKlassID.Text.Replace("'","''"));
				
				Criteria = "(Begreb='' ";

				if (ctrl.chkKlassBegreb.Checked) Criteria += "OR Begreb LIKE '%"+searchTerm+"%' ";
				if (ctrl.chkKlassNoegleord.Checked) Criteria += "OR Noegleord LIKE '%"+searchTerm+"%' ";
				if (ctrl.chkKlassSynonym.Checked) Criteria += "OR Synonym LIKE '%"+searchTerm+"%' ";
				if (ctrl.chkKlassForklaring.Checked) Criteria += "OR Forklaring LIKE '%"+searchTerm+"%' ";

				if(ctrl.chkShowKlassDiagnose.Checked)		Criteria += ") AND (KlassTypeID='TMTAA01' ";
				else										Criteria += ") AND (KlassTypeID='' ";
				if(ctrl.chkShowKlassIntervention.Checked)	Criteria += "OR KlassTypeID='TMTAA02' ";
				else										Criteria += "OR KlassTypeID='' ";
				if(ctrl.chkShowKlassMateriale.Checked)		Criteria += "OR KlassTypeID='TMTAA20' ";
				else										Criteria += "OR KlassTypeID='' ";
				if(ctrl.chkShowKlassResults.Checked)		Criteria += "OR KlassTypeID='TMTAA24')";
				else										Criteria += "OR KlassTypeID='')";
			}
			else
			{
				// With no search text, the filter keeps every row with a non-empty Begreb whose
				// type is checked.
				Criteria = "(Begreb<>'' ";

				if(ctrl.chkShowKlassDiagnose.Checked)		Criteria += ") AND (KlassTypeID='TMTAA01' ";
				else										Criteria += ") AND (KlassTypeID='' ";
				if(ctrl.chkShowKlassIntervention.Checked)	Criteria += "OR KlassTypeID='TMTAA02' ";
				else										Criteria += "OR KlassTypeID='' ";
				if(ctrl.chkShowKlassMateriale.Checked)		Criteria += "OR KlassTypeID='TMTAA20' ";
				else										Criteria += "OR KlassTypeID='' ";
				if(ctrl.chkShowKlassResults.Checked)		Criteria += "OR KlassTypeID='TMTAA24')";
				else										Criteria += "OR KlassTypeID='')";
			}
			return Criteria;
		}

		private void SearchKlass()
		{
			this.UpdateUI (null);
			// The sequence number travels as the async state and is compared in
			// CollectSearchKlassResults to discard results of superseded searches.
			int seq = ++this.searchSeq;
			this.TargetHandler.BeginInvoke (this.GenerateSQL(), this.CallbackHandler, seq);
		}
		private DataRow[] GetKlassResults(string SQLCriteria)
		{
			return dsGEpj.Tables["Klass"].Select(SQLCriteria);
		}
		/// <summary>
		/// Runs on the worker's callback. EndInvoke rethrows any error from the Select, and the
		/// catch reports it in a message box.
		/// </summary>
		private void CollectSearchKlassResults(IAsyncResult iAR)
		{
			try
			{
				DataRow[] dtrResults = null;
				dtrResults = this.TargetHandler.EndInvoke (iAR);
				if ((int)iAR.AsyncState == this.searchSeq)
					this.UpdateUI (dtrResults);
			}
			catch (Exception ex) 
			{
				MessageBox.Show ("Asyncronous task 'GetKlassResults' failed: " + ex.Message);
			}
		}
		/// <summary>
		/// Posts PopulateListView to the control's thread when called from another thread, because
		/// the list view may only be touched there.
		/// </summary>
		private void UpdateUI (DataRow[] ResultRows)
		{
			if (this.ctrl.InvokeRequired == true)
			{
				UpdateUIHandler tmpHandler = new UpdateUIHandler(this.PopulateListView);
				object[] parameters = new object[] {ResultRows};
				this.ctrl.BeginInvoke(tmpHandler, parameters);
			}
		}
		private void PopulateListView(DataRow[] dtrResults)
		{
			DateTime dtt = DateTime.Now;
			log.Debug("term clear begin");
			// The selection handler is detached while clearing and refilling, so those changes do
			// not refresh the detail labels; it is reattached at the end.
			this.ctrl.lvEntries.SelectedIndexChanged -= new EventHandler(lvEntries_SelectedIndexChanged);
			this.ctrl.lvEntries.BeginUpdate();
			this.ctrl.lvEntries.Items.Clear();
			this.ctrl.lvEntries.EndUpdate();
			TimeSpan ts = DateTime.Now.Subtract(dtt);
			log.Debug("term clear end. time in seconds:" + ts.TotalSeconds);
			if (dtrResults != null)
			{
				dtt = DateTime.Now;
				log.Debug("term populate begin");
				this.ctrl.lvEntries.Populate(new System.Collections.ArrayList (dtrResults), new DictionaryLVF(this.dsGEpj));
				ts = DateTime.Now.Subtract(dtt);
				log.Debug("term populate end. time in seconds:" + ts.TotalSeconds);
			}
			this.ctrl.lvEntries.SelectedIndexChanged += new EventHandler(lvEntries_SelectedIndexChanged);
		}
		#region Event Handlers
		/// <summary>
		/// Builds each row's cells by matching lowercased column header text. Headers other than
		/// type, nøgleord and begreb get no cell.
		/// </summary>
		private class DictionaryLVF : ListViewFormat
		{
			private DataSet _dsGEpj;

			public DictionaryLVF(DataSet dsGEpj)
			{
				this._dsGEpj = dsGEpj;
			}
			public override void Populate(CleverListViewItem CLVI)
			{
				DataRow dtrGEpj = CLVI.Tag as DataRow;
				System.Collections.ArrayList alCellText = new System.Collections.ArrayList();
				System.Collections.ArrayList alMatchString = new System.Collections.ArrayList();
				// Looks up the row's KlassTypeID through the view's sort key to find the type's
				// own entry; -1 leaves the type cell empty.
				int p = _dsGEpj.Tables["Klass"].DefaultView.Find(dtrGEpj["KlassTypeID"]);

				foreach (System.Windows.Forms.ColumnHeader c in this.ListView.Columns)
					switch (c.Text.ToLower())
				{
					case "type":
						if (p > -1)
						{
							alCellText.Add(_dsGEpj.Tables["Klass"].DefaultView[p]["Begreb"].ToString());
							alMatchString.Add(_dsGEpj.Tables["Klass"].DefaultView[p]["Begreb"].ToString());
						}
						else
						{
							alCellText.Add (string.Empty);
							alMatchString.Add (string.Empty);
						}
						break;
					case "nøgleord":
						alCellText.Add(dtrGEpj["Noegleord"].ToString());
						alMatchString.Add(dtrGEpj["Noegleord"].ToString());
						break;
					case "begreb":
						alCellText.Add(dtrGEpj["Begreb"].ToString());
						alMatchString.Add(dtrGEpj["Begreb"].ToString());
						break;
				}
				CLVI.Populate(alCellText,alMatchString);
			}
		}
		/// <summary>
		/// When the list gains focus with items in it, the first item is selected so keyboard use
		/// starts on a row.
		/// </summary>
		private void ctrl_TabIndexChanged(object sender, EventArgs  e)
		{
			if(ctrl.lvEntries.Focused && ctrl.lvEntries.Items.Count >0)
			{
				ctrl.lvEntries.SelectItem(0);
			}
		}
		private void SearchConditionsChanged(object sender, EventArgs  e)
		{
			this.RefreshKlassFieldDescriptions();
			this.SearchKlass();
		}
		private void ButtonCancelClicked(object sender,EventArgs e)
		{
			this.CloseFormAndReturnKlassID (enumFunctionCompletionStatus.Canceled);
		}
		private void ButtonOKClicked(object sender,EventArgs e)
		{
			this.CloseFormAndReturnKlassID (enumFunctionCompletionStatus.Successful);
		}
		/// <summary>
		/// Uses substring tests, so "material" also matches "materiale". Each type not named in the
		/// filter is unchecked and disabled, so the user cannot bring it back.
		/// </summary>
		internal void ApplyFilterString (string sFilter)
		{
			this.ApplyFilter (this.ctrl.chkShowKlassDiagnose, (sFilter.IndexOf ("diagnose") > -1));
			this.ApplyFilter (this.ctrl.chkShowKlassIntervention, (sFilter.IndexOf ("intervention") > -1));
			this.ApplyFilter (this.ctrl.chkShowKlassMateriale, (sFilter.IndexOf ("material") > -1));
			this.ApplyFilter (this.ctrl.chkShowKlassResults, (sFilter.IndexOf ("results") > -1));
		}
		private void ApplyFilter (System.Windows.Forms.CheckBox cb, bool bShow)
		{
			cb.Checked = bShow;
			cb.Enabled = bShow;
		}
		public override void OnUIPActivated()
		{
			this.ctrl.txtSearchKlassID.Focus();
		}
		/// <summary>
		/// A field checkbox only matters when there is search text; afterwards, the details are
		/// refreshed for the current selection.
		/// </summary>
		private void CheckedChanged(object sender , EventArgs e)
		{
			this.RefreshKlassFieldDescriptions();
			
			if (ctrl.txtSearchKlassID.Text.Trim() != string.Empty)
				this.SearchKlass();

			this.lvEntries_SelectedIndexChanged (sender, e);
		}
		private void RefreshKlassFieldDescriptions()
		{
			ctrl.txtSearchKlassID.Focus();
		}
		/// <summary>
		/// Fills the detail labels from the view row found by the selected row's KlassID. The help
		/// URL is built from FunctionID, so it is the same for every term, and the link button is
		/// enabled only when that URL is non-blank.
		/// </summary>
		private void lvEntries_SelectedIndexChanged(object sender, EventArgs  e)
		{
			if(ctrl.lvEntries.SelectedItems.Count != 0)
			{
				string sKlassID = ((DataRow)(ctrl.lvEntries.SelectedItems[0].Tag))["KlassID"].ToString();
				int intPosition = this.dsGEpj.Tables["Klass"].DefaultView.Find(sKlassID);
				DataRowView dtrvState = this.dsGEpj.Tables["Klass"].DefaultView[intPosition];
				this.ctrl.lblKlassKlassID.Text = dtrvState["KlassID"].ToString();
				this.ctrl.lblKlassNoegleord.Text = dtrvState["Noegleord"].ToString();
				this.ctrl.lblKlassSynonym.Text = dtrvState["Synonym"].ToString();
				this.ctrl.lblKlassForklaring.Text = dtrvState["Forklaring"].ToString();
				string url = getInstructionURL(this.FunctionID);
				if ((url != null) && (url.Trim().Length > 0)) 
				{
					this.ctrl.ButtonLink.Enabled = true;
					this.ctrl.ButtonLink.Tag = url;
				} 
				else 
				{
					this.ctrl.ButtonLink.Enabled = false;
					this.ctrl.ButtonLink.Tag = "";
				}
				
			}
		}
		private void txtSearchKlassID_TextChanged(object sender, EventArgs  e)
		{
			this.SearchKlass();
		}
		#endregion

		/// <summary>
		/// A cancel completes with no return values. A successful completion needs a selected row;
		/// otherwise a message is shown and the function stays open.
		/// </summary>
		internal void CloseFormAndReturnKlassID (enumFunctionCompletionStatus status)
		{
			if(status == enumFunctionCompletionStatus.Canceled)
			{
				FunctionCompleteEventArgs feargs = new FunctionCompleteEventArgs();
				feargs.CompletionStatus = status;
				base.OnFunctionCompletion(this,feargs);
			}

			else
			{
				if(this.ctrl.lvEntries.SelectedItems.Count > 0)
				{
					string sColItem0 = this.ctrl.lvEntries.SelectedItems[0].Text;

					FunctionCompleteEventArgs feargs = new FunctionCompleteEventArgs();
					feargs.CompletionStatus = status;
					// SKSCode is read from the label that the selection handler filled, so it
					// follows the last selection shown.
					feargs.ReturnValues["SKSCode"] = this.ctrl.lblKlassKlassID.Text;

					string sKlassIdColumnName = "KlassID";
					string sRawValue = (this.ctrl.lvEntries.SelectedItems[0].Tag as DataRow)[sKlassIdColumnName].ToString();
					// KlassID is the first column's displayed text, while RawCode is the
					// underlying row's KlassID value.
					feargs.ReturnValues["KlassID"] = sColItem0;
					feargs.ReturnValues["RawCode"] = sRawValue;
					base.OnFunctionCompletion(this,feargs);
				}
				else
					MessageBox.Show("Der er ikke valgt noget begreb. " + System.Environment.NewLine + System.Environment.NewLine + "Vælg et begreb på listen eller tryk 'Annuller' for at vende tilbage uden et valgt begreb.", "Manglende begreb", MessageBoxButtons.OK);
			}
		}

		private void ButtonLink_Click(object sender, EventArgs e)
		{
			// The Tag holds the URL set on selection; an empty Tag means no link. Launch failures
			// are logged, not shown.
			if (ctrl.ButtonLink.Tag == null) return;
			string sKlassURL = (string)ctrl.ButtonLink.Tag;

			if (sKlassURL.Length > 0)
			{
				try 
				{
					Process.Start (sKlassURL);
				} 
				catch (Exception exc) 
				{
					log.Error("Error trying to launch instruction Url ", exc);
				}
			}
		}
	}
}
