/*
 * Runs the address book screen. startFunction creates the control, binds the favourites list and
 * subscribes the handlers below to the control's events, and after that every user action arrives
 * through one of those handlers. Search and the letter filter build filter lists and rebind the
 * search or filter list views. The favourites handlers flip a flag and save the change, Open
 * launches function F80040 for each address, and Select and Cancel end the function. Import
 * launches F80041 for admins, and its callback refreshes all three lists. Every handler uses the
 * ctrl field, which is set only in startFunction, so they rely on it having run first.
 */
using System;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.MedCom.DL;
using static PrireRel.ObdeRa.Framework.Delegates;
using DataObject = PrireRel.Data.DataObject;
using Statics = PrireRel.ObdeRa.Framework.Statics;

namespace PrireRel.ObdeRa.MedCom.UI.Address
{
    public class MedComAddressBookUIP : BaseUIP
    {
        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        private MedComAddressBookControl ctrl;

        public MedComAddressBookUIP()
        {
            this.FunctionID = "F80030";
            this.FunctionName = "Adressebog";
        }

        public override void startFunction()
        {
            // The argument-taking overload never reads its args, so both entry points behave the
            // same.
            this.startFunction(null);
        }

        public override void startFunction(FunctionArguments args)
        {
            // A new control is built on each start, and the handlers below attach to that instance
            // only.
            this.ctrl = new MedComAddressBookControl();
            this.MainControl = this.ctrl;
            // The favourites list is bound at start with a filter of favorite equal to "1"; the
            // search and filter lists stay unbound until their events fire.
            this.ctrl.listViewFavorites.Bind(DataManagerFactory.MedComAddressDataManager.GetDataList(new SingleFieldFilter("favorite", "1")));
            // Which buttons show depends on whether a caller awaits a callback and whether the
            // current user is an admin.
            this.ctrl.SetupButtons(this.IsCallbackRequired, PrireRel.Framework.Statics.CurrentUser.IsAdmin);
            this.ctrl.Filter += new EventHandler<FilterEventArgs>(this.Ctrl_Filter);
            this.ctrl.Search += new EventHandler<SearchEventArgs>(this.Ctrl_Search);
            this.ctrl.Open += new EventHandler<OpenEventArgs>(this.Ctrl_Open);
            this.ctrl.Select += new EventHandler<SelectEventArgs>(this.Ctrl_Select);
            this.ctrl.AddToFavorites += new EventHandler<AddToFavoritesEventArgs>(this.Ctrl_AddToFavorites);
            this.ctrl.RemoveFromFavorites += new EventHandler<RemoveFromFavoritesEventArgs>(this.Ctrl_RemoveFromFavorites);
            this.ctrl.Import += new EventHandler(this.Ctrl_Import);
            this.ctrl.Cancel += new EventHandler(this.Ctrl_Cancel);
            this.ctrl.Enabled = true;
        }

        private void Ctrl_Cancel(object sender, EventArgs e)
        {
            this.OnFunctionCompletion(this, new FunctionCompleteEventArgs()
            {
                CompletionStatus = enumFunctionCompletionStatus.Canceled
            });
        }

        private void Ctrl_Open(object sender, OpenEventArgs e)
        {
            // One launch request goes out per selected address, so opening three addresses starts
            // three F80040 functions, each with its own object under "medComAddressObject".
            foreach (MedComAddressObject o in e.MedComAddressObjects)
            {
                LaunchFunctionEventAgrs e1 = new LaunchFunctionEventAgrs("F80040");
                e1.FuncArgs["medComAddressObject"] = o;
                this.OnFunctionLaunchRequest(this, e1);
            }
        }

        private void Ctrl_Select(object sender, SelectEventArgs e)
        {
            FunctionCompleteEventArgs e1 = new FunctionCompleteEventArgs();
            e1.CompletionStatus = enumFunctionCompletionStatus.Successful;
            // The caller gets the selected addresses under the key "medComAddressObjects" with
            // status Successful.
            e1.ReturnValues["medComAddressObjects"] = e.MedComAddressObjects;
            this.OnFunctionCompletion(this, e1);
        }

        private void Ctrl_RemoveFromFavorites(object sender, RemoveFromFavoritesEventArgs e)
        {
            foreach (MedComAddressObject o in e.MedComAddressObjects)
            {
                // Only addresses whose flag actually changes are written back, so removing an
                // address that is not a favourite causes no update.
                if (o.Favorite)
                {
                    o.Favorite = false;
                    DataManagerFactory.MedComAddressDataManager.Update(o);
                }
            }
        }

        private void Ctrl_AddToFavorites(object sender, AddToFavoritesEventArgs e)
        {
            foreach (MedComAddressObject o in e.MedComAddressObjects)
            {
                if (!o.Favorite)
                {
                    o.Favorite = true;
                    DataManagerFactory.MedComAddressDataManager.Update(o);
                }
            }
        }

        private void Ctrl_Search(object sender, SearchEventArgs e)
        {
            DataFilterList filters = new DataFilterList();
            // Each non-empty field adds one "contains" filter and empty fields are skipped: an
            // EANId of "57" with a Zip of "8000" gives two filters, on eANIdentifier and
            // postCodeIdentifier.
            if (!string.IsNullOrEmpty(e.EANId))
                filters.Add(new SingleFieldContainsFilter("eANIdentifier", e.EANId));
            if (!string.IsNullOrEmpty(e.Id))
                filters.Add(new SingleFieldContainsFilter("identifier", e.Id));
            if (!string.IsNullOrEmpty(e.Code))
                filters.Add(new SingleFieldContainsFilter("identifierCode", e.Code));
            if (!string.IsNullOrEmpty(e.OrganizationName))
                filters.Add(new SingleFieldContainsFilter("organizationName", e.OrganizationName));
            if (!string.IsNullOrEmpty(e.DepartmentName))
                filters.Add(new SingleFieldContainsFilter("departmentName", e.DepartmentName));
            if (!string.IsNullOrEmpty(e.UnitName))
                filters.Add(new SingleFieldContainsFilter("unitName", e.UnitName));
            if (!string.IsNullOrEmpty(e.Zip))
                filters.Add(new SingleFieldContainsFilter("postCodeIdentifier", e.Zip));
            this.ctrl.listViewSearch.Bind(DataManagerFactory.MedComAddressDataManager.GetDataList(filters));
            // The status text reports the number of items bound into the search list, such as "12
            // adresse(r) fundet.".
            Statics.TMCStatusMessageHandler.SetStatusMessage(this.ctrl.listViewSearch.Items.Count.ToString() + " adresse(r) fundet.");
        }

        private void Ctrl_Filter(object sender, FilterEventArgs e)
        {
            // The filter list is emptied and unbound before the query, so old rows are gone while
            // the new list loads.
            this.ctrl.listViewFilter.Items.Clear();
            this.ctrl.listViewFilter.DataList = null;
            Statics.TMCStatusMessageHandler.SetStatusMessage("Opdaterer liste...");
            // "#" selects units whose name starts with none of the 29 letters A–Z, Æ, Ø and Å,
            // with one not-starts-with filter added for each letter.
            if (e.FilterString == "#")
            {
                DataFilterList filters = new DataFilterList();
                for (char ch = 'A'; ch <= 'Z'; ch++)
                    filters.Add(new SingleFieldNotStartsWithFilter("unitName", ch.ToString()));
                filters.Add(new SingleFieldNotStartsWithFilter("unitName", "Æ"));
                filters.Add(new SingleFieldNotStartsWithFilter("unitName", "Ø"));
                filters.Add(new SingleFieldNotStartsWithFilter("unitName", "Å"));
                this.ctrl.listViewFilter.Bind(DataManagerFactory.MedComAddressDataManager.GetDataList(filters));
            }
            else
                this.ctrl.listViewFilter.Bind(DataManagerFactory.MedComAddressDataManager.GetDataList(new SingleFieldStartsWithFilter("unitName", e.FilterString)));
            Statics.TMCStatusMessageHandler.SetStatusMessage("");
        }

        private void Ctrl_Import(object sender, EventArgs e)
        {
            // The admin check is repeated here, apart from the button setup, and a non-admin gets
            // a message box instead of the import.
            if (PrireRel.Framework.Statics.CurrentUser.IsAdmin)
            {
                // ImportReturnDelegate is passed as the callback, so it runs when the import
                // function completes.
                LaunchFunctionEventAgrs e1 = new LaunchFunctionEventAgrs("F80041", new UIPCallBackDelegate(this.ImportReturnDelegate));
                e1.title = "Import ";
                this.OnFunctionLaunchRequest(this, e1);
            }
            else
                MessageBox.Show("Kun superbrugere har adgang til denne funktion.");
        }

        private void ImportReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            // The data manager's criteria cache is cleared before any list is refreshed.
            DataManagerFactory.MedComAddressDataManager.ClearCriteriaCache();
            DataList dataList1 = this.ctrl.listViewSearch.DataList;
            // Each of the three lists is detached from its view, refreshed and then reattached; a
            // list that was never bound stays null and is skipped.
            this.ctrl.listViewSearch.DataList = null;
            DataList dataList2 = this.ctrl.listViewFavorites.DataList;
            this.ctrl.listViewFavorites.DataList = null;
            DataList dataList3 = this.ctrl.listViewFilter.DataList;
            this.ctrl.listViewFilter.DataList = null;
            if (dataList1 != null)
            {
                dataList1.Refresh();
                this.ctrl.listViewSearch.DataList = dataList1;
            }
            if (dataList2 != null)
            {
                dataList2.Refresh();
                this.ctrl.listViewFavorites.DataList = dataList2;
            }
            // The filter list comes last, so returning early here when it was never bound skips
            // nothing else.
            if (dataList3 == null)
                return;
            dataList3.Refresh();
            this.ctrl.listViewFilter.DataList = dataList3;
        }
    }
}
