/*
 * Maintains the local drug catalog through a list view of its entries. startFunction(args) clears
 * IsDirty and calls startFunction(), which builds the control, wires the search, remove and
 * Delete-key handlers, loads the list and makes the hidden Cancel item the escape action.
 * Searching launches a separate function; its successful reply is added by SKU unless the local
 * catalog already holds that SKU. Removing deletes each selected entry by SKU. Every change to the
 * catalog is followed by a full reload of the list.
 */
using System;
using System.Collections;

using PrireRel.CybeTor.Framework;
using PrireRel.Data.Drug;
using PrireRel.CybeTor.Data;
using log4net;
using System.Reflection;
using PrireRel.Controls;
using System.Windows.Forms;
using static PrireRel.CybeTor.Framework.Delegates;

namespace PrireRel.CybeTor.Admin.UI.LocalDrugCatalog
{
    public class AdminLocalCatalogUIP : PrireRel.CybeTor.Framework.ToolContextUIPBase
    {        
        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Stays null until startFunction() creates it; the handlers and list helpers all
        /// dereference it.
        /// </summary>
        private LocalDrugCatalogControl ctrl;

        public override bool ShowButtonsPanel
        {
            get
            {
                return false;
            }
        }

        public AdminLocalCatalogUIP()
        {
            this.FunctionID = "M160E";
            this.FunctionName = "Lokalt sortiment";

            ctrl = null;
        }

        public override bool QueryClose()
        {
            // Returning true lets the window close without a prompt, whatever IsDirty holds.
            return true;    // It doesn't matter when closing an administration tool.
        }

        public override void Dispose()
        {
            base.Dispose(true);
        }

        public override void OnUIPActivated()
        {
        }

        public override void startFunction()
        {
            // Instantiate the control and set MainControl.
            ctrl = new LocalDrugCatalogControl();
            MainControl = ctrl;

            // Set the various contexts - UIP is in a tool context.
            setWrappingContext(PrireRel.CybeTor.Framework.enumUIPContext.Tool);

            // Hook up to events from buttons/menuitems in the ctrl.
            
            ctrl.btnSerach.Click += new EventHandler(OnSearchButtonClick);

            ctrl.mnuRemoveFromLocalCatalog.Click += new EventHandler(OnRemoveFromLocalCatalogClick);
            ctrl.clvLocalDrugCatalog.KeyUp += new KeyEventHandler(clvLocalDrugCatalogKeyUp);
            this.MenuItemCancel.Click += new EventHandler(OnEscape);

            // Polulate the list of local drugs
            PopulateTheListView();

            // Hide menues
            // When canceling, close the window without asking
            this.MenuItemEscapeKey = this.MenuItemCancel;
            this.MenuItemCancel.Visible = false;            
            this.MenuItemOK = null;
            this.MenuItemApply = null;
        }

        public override void startFunction(FunctionArguments args)
        {
            base.startFunction(args);

            // The arguments go only to the base class; the parameterless overload then builds the
            // UI.
            this.IsDirty = false;
            this.startFunction();
        }

        private void PopulateTheListView()
        {
            // The name "%" is passed to FindDrugDescriptors with the Local catalogue to fetch the
            // entries the list shows. The list is rebuilt from scratch on each call.
            string name = "%";

            DrugDescriptorObject[] descs = DataManagerFactory.DrugDataManager.FindDrugDescriptors(name, DrugCatalogues.Local);
            ctrl.clvLocalDrugCatalog.Populate(descs, new SearchResultCLVFormat());
        }        

        internal void AddDrugToLocalCatalog(PrireRel.Data.Drug.DrugDescriptorObject drugDescr)
        {
            if (drugDescr != null)
            {
                string name = drugDescr.Name;
                // Text after the last comma is dropped before searching, so "Abc, tabl" is looked
                // up as "Abc". A name with no comma, or with one only at position 0, is used
                // whole.
                int pos = drugDescr.Name.LastIndexOf(",");
                if (pos > 0)
                {
                    name = drugDescr.Name.Substring(0, pos);
                }

                DrugDescriptorObject[] descs = DataManagerFactory.DrugDataManager.FindDrugDescriptors(name, DrugCatalogues.Local);
                bool alreadyExisted = false;

                if (descs != null)
                {
                    for (int i = 0; i < descs.Length; i++)
                    {
                        DrugDescriptorObject desc = descs[i];
                        // A match is decided by SKU, not by name, so an entry with the same name
                        // stem but another SKU still lets the drug be added. A null result array
                        // counts as no match.
                        if (desc != null && desc.SKU == drugDescr.SKU)
                        {
                            alreadyExisted = true;
                            break;
                        }
                    }                    
                }

                if (!alreadyExisted)
                {
                    DataManagerFactory.DrugDataManager.AddDrugToLocalCatalogue(drugDescr.SKU);
                    PopulateTheListView();
                }      
            }
        }

        internal void RemoveSelectedItemsFromLocalCatalog()
        {
            // The count is read once and the list is reloaded only after the loop, so the
            // selection stays intact while every selected entry is removed. Nothing happens when
            // nothing is selected.
            int nrOfItems = ctrl.clvLocalDrugCatalog.SelectedItems.Count;
            if (nrOfItems > 0)
            {
                for (int i = 0; i < nrOfItems; i++)
                {
                    PrireRel.Data.Drug.DrugDescriptorObject drugDescr = (PrireRel.Data.Drug.DrugDescriptorObject)ctrl.clvLocalDrugCatalog.SelectedItems[i].Tag;
                    if (drugDescr != null)
                    {
                        DataManagerFactory.DrugDataManager.RemoveDrugFromLocalCatalogue(drugDescr.SKU);
                    }
                }
                PopulateTheListView();
            }
        }

        #region Event handlers

        void OnSearchButtonClick(object sender, EventArgs e)
        {
            // Create the launchFunctionEventArgs.
            LaunchFunctionEventAgrs launchFunctionEventArgs = new LaunchFunctionEventAgrs("M160A2", true, this.M160A2_Response);
            // Add necessary function args to the object.
            launchFunctionEventArgs.FuncArgs["Catalog"] = "0";
            // Invoke OnLaunchFunction with launchFunctionEventArgs.
            OnFunctionLaunchRequest(this, launchFunctionEventArgs);
        }

        void OnRemoveFromLocalCatalogClick(object sender, EventArgs e)
        {
            RemoveSelectedItemsFromLocalCatalog();
        }

        void OnEscape(object sender, EventArgs e)
        {
            Close();
        }

        void M160A2_Response(FunctionCompleteEventArgs M160A2)
        {
            // Any status other than Successful leaves the catalog untouched. The "as" cast yields
            // null when the return value is not a DrugDescriptorObject, and AddDrugToLocalCatalog
            // ignores null.
            if (M160A2.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                // We are done looking for a new drug. Extract the selected one.
                PrireRel.Data.Drug.DrugDescriptorObject drugDescriptorObject =
                    M160A2.ReturnValues["drugDescriptorObject"] as PrireRel.Data.Drug.DrugDescriptorObject;
                AddDrugToLocalCatalog(drugDescriptorObject);
            }
        }

        void clvLocalDrugCatalogKeyUp(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Delete)
            {
                RemoveSelectedItemsFromLocalCatalog();
            }
        }

        #endregion

        #region SearchResultCLVFormat

        /// <summary>
        /// Builds each row's cells by walking the list's columns in order and matching each
        /// lower-cased header text. A header with no matching case adds no cell, and prices become
        /// text through ToString.
        /// </summary>
        private class SearchResultCLVFormat : ListViewFormat
        {
            public override void Populate(CleverListViewItem CLVI)
            {
                PrireRel.Data.Drug.DrugDescriptorObject drug = (PrireRel.Data.Drug.DrugDescriptorObject)CLVI.Tag;
                ArrayList values = new ArrayList();

                foreach (ColumnHeader col in ListView.Columns)
                {
                    switch (col.Text.ToLower())
                    {
                        case "præparat":
                            values.Add(drug.Name);
                            break;

                        case "pakning":
                            values.Add(drug.PackageSize);
                            break;

                        case "leverandør":
                            values.Add("TODO");
                            break;

                        case "pris":
                            values.Add(drug.PricePrPackage.ToString());
                            break;

                        case "pris pr. ddd":
                            values.Add(drug.PricePrDDD.ToString());
                            break;
                    }
                }

                CLVI.Populate(values);
            }
        }

        #endregion
    }
}
