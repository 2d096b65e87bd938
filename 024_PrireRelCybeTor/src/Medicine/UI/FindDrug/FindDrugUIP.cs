/*
 * Drives a drug search window inside the tool framework. startFunction builds the search control,
 * disables the action buttons and wires every handler; the overload taking arguments can preselect
 * which catalogue is searched. A search fills the result list using the nested column format.
 * Selecting exactly one row enables OK and the info buttons. OK, double-click or item activation
 * completes the function with the chosen drug, reports it to a waiting caller and closes the
 * window.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data.Drug;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Medicine.UI.FindDrug
{
	public class FindDrugUIP : ToolContextUIPBase
	{
		public override Boolean ShowButtonsPanel  {get  {return false;}}

		private ctrlFindDrug userCtrl;

		/// <summary>
		/// Set once the chosen drug has been reported, so that later selection events in the same
		/// session do nothing.
		/// </summary>
		private bool drugSelected;

		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		public FindDrugUIP()
		{
			FunctionID = "M160A2";
			FunctionName = "Søg præparat";
			userCtrl = null;
		}

		public override Boolean QueryClose()
		{
			return true;
		}	

		public override void Dispose()
		{
			base.Dispose(true);
		}

		public override void OnUIPActivated()
		{
		}

		/// <summary>
		/// The search and OK buttons start disabled: search waits for non-blank text, and OK and
		/// the info buttons wait for a single selected row.
		/// </summary>
		public override void startFunction()
		{
			userCtrl = new ctrlFindDrug();
			MainControl = userCtrl;
			drugSelected = false;
			
			setWrappingContext(enumUIPContext.Tool);
			
			userCtrl.searchButton.Enabled = false;
			userCtrl.okButton.Enabled = false;
			userCtrl.infoButton.Enabled = false;
			userCtrl.wwwDrugCrossInfoButton.Enabled = false;
			userCtrl.wwwDrugInfoButton.Enabled = false;
			
			userCtrl.fullCatalogRadioButton.Checked = true;

			userCtrl.guiWatcher.ContentChanged += OnFormContentChange;
			userCtrl.searchButton.Click += OnSearchButtonClick;
			userCtrl.infoButton.Click += OnInfoButtonClick;
			userCtrl.wwwDrugCrossInfoButton.Click += OnWwwDrugCrossInfoButtonClick;
			userCtrl.wwwDrugInfoButton.Click += OnWwwDrugInfoButtonClick;
			userCtrl.cancelButton.Click += OnCancelDrugSearch;

			userCtrl.searchResultsCLV.SelectedIndexChanged += OnChangingSelection;
			userCtrl.searchResultsCLV.DoubleClick += OnSelectingDrug;
			userCtrl.searchResultsCLV.ItemActivate += OnCLVItemActivate;
			userCtrl.okButton.Click += OnSelectingDrug;

			userCtrl.searchStringTextBox.KeyUp += OnKeyUp;

			// The standard OK, Apply and Cancel menu items are cleared, and Escape is bound to a
			// new command that closes the window like the Cancel button.
			MenuItemOK = null;
			MenuItemApply = null;
			MenuItemCancel = null;
			MenuItemEscapeKey = new CommandBase();
			MenuItemEscapeKey.Click += OnCancelDrugSearch;
		}
		
		public override void startFunction(FunctionArguments args)
		{
			// The base call with the arguments runs first, then the control is built, so the
			// catalogue choice below acts on a control that already exists.
			base.startFunction(args);
			
			startFunction();

			if (args.Contains("Catalog"))
			{
				string catalog = (string) args["Catalog"];

				// "0", "1" and "2" select the full, local and herbal catalogue. Any other value
				// leaves the full catalogue checked by the parameterless startFunction, so "7"
				// searches everything.
				switch (catalog)
				{
					case "0" :
						userCtrl.fullCatalogRadioButton.Checked = true;
						break;
					case "1" :
						userCtrl.localDrugDirRadioButton.Checked = true;
						break;
					case "2" :
						userCtrl.herbalRadioButton.Checked = true;
						break;
					default:
						break;
				}
			}
			else
			{
				userCtrl.fullCatalogRadioButton.Checked = true;
			}
		}

		#region private class SearchResultCLVFormat
		/// <summary>
		/// Turns each result row's DrugDescriptorObject tag into display text plus sort keys, one
		/// pair per column, in column header order.
		/// </summary>
		private class SearchResultCLVFormat : ListViewFormat
		{
			#region ListViewFormat Members

			public override void Populate(CleverListViewItem CLVI)
			{
				DrugDescriptorObject drugDescriptorObj = (DrugDescriptorObject) CLVI.Tag;

				ArrayList stringsList = new ArrayList();
				ArrayList columnSortingData = new ArrayList();
		
				foreach (ColumnHeader c in ColumnHeaders)
				{
					// Headers are matched after lowercasing, so "Pris" and "pris" hit the same
					// case. A header matching no case adds nothing for that column.
					switch (c.Text.ToLower())
					{
						case "præparat":
							stringsList.Add(drugDescriptorObj.Name);
							columnSortingData.Add(drugDescriptorObj.Name);
							break;
						case "pakning":
							stringsList.Add(drugDescriptorObj.PackageSize);
							columnSortingData.Add(drugDescriptorObj.PackageSize);
							break;
						case "leverandør" :
							stringsList.Add("");
							columnSortingData.Add("");
							break;
						case "pris":							
							stringsList.Add(drugDescriptorObj.PricePrPackage.ToString());
							// Prices keep their numeric value as the sort key while showing
							// ToString text, so sorting compares numbers rather than text.
							columnSortingData.Add(drugDescriptorObj.PricePrPackage);
							break;
						case "pris pr. ddd":
							stringsList.Add(drugDescriptorObj.PricePrDDD.ToString());
							columnSortingData.Add(drugDescriptorObj.PricePrDDD);
							break;
					}
				}

				CLVI.Populate(stringsList, columnSortingData);
			}
			#endregion
		}
		#endregion

		#region Event handling
		private void OnSearchButtonClick(object sender, EventArgs e)
		{
			// The full catalogue is the default and is used when neither the local nor the herbal
			// button is checked.
			DrugCatalogues searchCatalogues = DrugCatalogues.ALL;
			if (userCtrl.localDrugDirRadioButton.Checked) 
			{
				searchCatalogues = DrugCatalogues.TAND;
			}
			else if (userCtrl.herbalRadioButton.Checked) 
			{
				searchCatalogues = DrugCatalogues.HERBAL;
			}

			DrugDescriptorObject[] results = 
				DataManagerFactory.DrugDataManager.FindDrugDescriptors(userCtrl.searchStringTextBox.Text, searchCatalogues);
			userCtrl.searchResultsCLV.Populate(results, new SearchResultCLVFormat());
			// The search button stays disabled after a search until OnFormContentChange sees the
			// text change again.
			userCtrl.searchButton.Enabled = false;
		}

		private void OnInfoButtonClick(object sender, EventArgs e)
		{
            try
            {
                string drugDescriptor = ((DrugDescriptorObject)userCtrl.searchResultsCLV.SelectedDataObject).Name;
                // Only the part of the name before the first comma is searched; "Abc, tabletter"
                // becomes "Abc". The result is then URL-escaped and opened with the default
                // handler.
                if (drugDescriptor.IndexOf(",") >= 0)
                {
                    drugDescriptor = drugDescriptor.Substring(0, drugDescriptor.IndexOf(","));
                }
                drugDescriptor = Uri.EscapeDataString(drugDescriptor);
                System.Diagnostics.Process.Start(string.Format("http://www.medicin.dk/Show.aspx?docid=search_all&action=search&SearchString={0}", drugDescriptor));
            }
            catch (System.ComponentModel.Win32Exception)
            {
            }
		}

        private void OnWwwDrugCrossInfoButtonClick(object sender, EventArgs e)
        {
            try
            {
                // Builds the same web search query as OnInfoButtonClick from the selected drug's
                // name.
                string drugDescriptor = ((DrugDescriptorObject)userCtrl.searchResultsCLV.SelectedDataObject).Name;
                if (drugDescriptor.IndexOf(",") >= 0)
                {
                    drugDescriptor = drugDescriptor.Substring(0, drugDescriptor.IndexOf(","));
                }
                drugDescriptor = Uri.EscapeDataString(drugDescriptor);
                System.Diagnostics.Process.Start(string.Format("http://www.medicin.dk/Show.aspx?docid=search_all&action=search&SearchString={0}", drugDescriptor));
            }
            catch (System.ComponentModel.Win32Exception)
            {
            }
        }

        private void OnWwwDrugInfoButtonClick(object sender, EventArgs e)
        {
            try
            {
                // Builds the same web search query as OnInfoButtonClick from the selected drug's
                // name.
                string drugDescriptor = ((DrugDescriptorObject)userCtrl.searchResultsCLV.SelectedDataObject).Name;
                if (drugDescriptor.IndexOf(",") >= 0)
                {
                    drugDescriptor = drugDescriptor.Substring(0, drugDescriptor.IndexOf(","));
                }
                drugDescriptor = Uri.EscapeDataString(drugDescriptor);
                System.Diagnostics.Process.Start(string.Format("http://www.medicin.dk/Show.aspx?docid=search_all&action=search&SearchString={0}", drugDescriptor));
            }
            catch (System.ComponentModel.Win32Exception)
            {
            }
        }


		/// <summary>
		/// Handles the enabling of the searchbutton accordingly to the state of the searchStringtextBox.
		/// </summary>
		private void OnFormContentChange(object sender, EventArgs e)
		{
			// Whitespace-only text trims to "" and keeps the button disabled.
			if (userCtrl.searchStringTextBox.Text.Trim() !="")
				userCtrl.searchButton.Enabled = true;
			else
				userCtrl.searchButton.Enabled = false;
		}

		private void OnCancelDrugSearch (object sender, System.EventArgs e)
		{
			Close();
		}

		private void OnChangingSelection(object sender, EventArgs e)
		{
			// Allow the user to click OK only if there is 1 element selected in the CLV.
			if (userCtrl.searchResultsCLV.SelectedItems.Count == 1)
			{
				userCtrl.okButton.Enabled = true;
				userCtrl.infoButton.Enabled = true;
                userCtrl.wwwDrugCrossInfoButton.Enabled = true;
                userCtrl.wwwDrugInfoButton.Enabled = true;

            }
			else
			{
				userCtrl.okButton.Enabled = false;
				userCtrl.infoButton.Enabled = false;
                userCtrl.wwwDrugCrossInfoButton.Enabled = false;
                userCtrl.wwwDrugInfoButton.Enabled = false;

            }
		}

		private void OnSelectingDrug(object sender, EventArgs e)
		{
			// Return object when OK has been pressed
			if (userCtrl.searchResultsCLV.SelectedItems.Count == 1 && !drugSelected)
			{
				drugSelected = true;
				DrugDescriptorObject drugdesc = (DrugDescriptorObject) userCtrl.searchResultsCLV.SelectedItems[0].Tag;

				// The result is reported through OnFunctionCompletion only when a caller waits for
				// it. The window closes either way.
				if (IsCallbackRequired)
				{
					FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
					args.CompletionStatus = enumFunctionCompletionStatus.Successful;
					args.ReturnValues["drugDescriptorObject"] = drugdesc;

					base.OnFunctionCompletion(this, args);
				}

				Close();
			}
		}

		/// <summary>
		/// Event handler for the search results CLV, to return the selected drug and close the UIP
		/// when the user doubleclick or presses enter on a result.
		/// </summary>
		/// <param name="sender">The CLV control</param>
		/// <param name="e">the event arguments to the CLVItemActivate event</param>
		private void OnCLVItemActivate(object sender, EventArgs e)
		{
			OnSelectingDrug(null, null);
		}

		private void OnKeyUp(object sender, KeyEventArgs e)
		{
			// Enter runs the same search as the button, only while the button is enabled. A second
			// Enter without editing the text does nothing, because the search disables the button.
			if (e.KeyCode == Keys.Return && userCtrl.searchStringTextBox.Text.Trim().Length != 0 && userCtrl.searchButton.Enabled)
			{
				OnSearchButtonClick(null, null);
			}
		}
		#endregion
	}
}
