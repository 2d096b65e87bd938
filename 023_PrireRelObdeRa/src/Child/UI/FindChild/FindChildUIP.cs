/*
 * Runs the child search screen. startFunction creates a ctrlFindChild control, fills its filter
 * combo boxes from the data managers and the general configuration, and wires the control's events
 * and menu items to the handlers here. When the control asks for a search, PerformSearch turns the
 * entered criteria into a DataFilterList plus separate class, institution, group and activity
 * arguments, warns when too few criteria are given, and fills the result list from
 * childDataManager.FindChildren. When results are activated or opened, the selected children are
 * either returned as this function's result, if the caller awaits a callback, or opened one by one
 * in new view ports. Menu actions pass the selected ChildObject array to other functions by ID,
 * and handlers attached in startFunction are partly detached again in Close.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Windows.Forms;
using log4net;
using System.Reflection;
using PrireRel.ObdeRa.Data;

using PrireRel.ObdeRa.Child.DL;
using PrireRel.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.Framework;
using PrireRel.ObdeRa.Journal.UI;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.Data.Filters;
using PrireRel.ObdeRa.Child.UI.FindChild.Filters;
using PrireRel.ObdeRa.Export;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.General;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.District.DL;
using PrireRel.Controls;
using System.Linq;

namespace PrireRel.ObdeRa.Child.UI.FindChild
{
    /// <summary>
    /// The framework hosts this search function through BaseUIP. The framework calls startFunction
    /// first, which creates ctrl; every other handler here dereferences ctrl, so none of them can
    /// run before startFunction has completed.
    /// </summary>
    public class FindChildUIP : BaseUIP
    {
        /// <summary>
        /// Logger shared by all instances; it is used only for debug traces around PerformSearch.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Created anew on each startFunction call and handed to the framework as MainControl; all
        /// combo boxes, menus and the result list are reached through it.
        /// </summary>
        private ctrlFindChild ctrl;
        /// <summary>
        /// Designer height of panelLow, captured in startFunction so OnViewPortDockStateChanged can
        /// restore it after collapsing the panel to 0.
        /// </summary>
        int panelLowOriginalHeight;

        /// <summary>
        /// PerformSearch shows its slow-search warning when fewer than this many counted filters
        /// are present and no strong CPR criterion exists; with 2, a search on first name alone (1
        /// counted filter) triggers the warning.
        /// </summary>
        private const int PERFORMANCE_THRESHOLD = 2;
        /// <summary>
        /// A CPR text with dashes removed that is at least this long counts as a strong criterion
        /// and suppresses the warning; for example "0102-03" becomes "010203", 6 characters, which
        /// is enough.
        /// </summary>
        private const int ID_MINIMUM_LENGTH_NO_WARNING = 6;

        public FindChildUIP()
        {
            // The framework uses this ID to identify the function; the other functions launched
            // below are named by IDs in the same form.
            this.FunctionID = "F1500";
            this.FunctionName = "Søg børn";
        }

        /// <summary>
        /// Order matters here: the control is built and its combo boxes filled before handlers are
        /// attached, so filling the local area and district boxes does not reach LocalAreaChanged
        /// or PerformSearch through ctrl events wired later in this method.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            this.ctrl = new ctrlFindChild();
            // Multi-select is on unless the caller passes a MultiSelectsAllowed argument of false.
            bool multiSelectsAllowed = true;

            //Handle possible parameter
            if (args != null)
            {
                // The "as bool?" conversion yields null for a value that is not a bool, which
                // keeps the default of true.
                bool? multiSelectsAllowedOpt = args["MultiSelectsAllowed"] as bool?;
                if (multiSelectsAllowedOpt != null)
                    multiSelectsAllowed = (bool)multiSelectsAllowedOpt;
            }

            // SelectChild reads this same MultiSelect flag to choose between returning
            // "childObjects" (an array) and "childObject" (a single object).
            this.ctrl.CleverListViewResult.MultiSelect = multiSelectsAllowed;

            // The height must be captured before OnViewPortDockStateChanged runs at the end of
            // this method, because that method may set the height to 0.
            this.panelLowOriginalHeight = this.ctrl.panelLow.Height;

            this.MainControl = this.ctrl;
            // The format is set before any search populates the list, so that rows are rendered as
            // child search results.
            this.ctrl.CleverListViewResult.ListViewFormat = new ChildSearchResultViewFormat();

            #region Populate the combo boxes

            //Activity type
            ctrl.comboBoxActivityType.Bind(DataManagerFactory.activityTypeDataManager.GetDataList(), "Description", "Alle");

            //Booking status

            DataManagerFactory.keywordManager.Populate("bookingStatus", ctrl.comboBoxActivityStatus, "Alle");

            //Day caretaker
            ctrl.comboBoxHealthCarePerson.Bind(DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", "Alle");


            //Schools

            DataList schoolData = DataManagerFactory.classDataManager.GetDataList();
            // Keyed by SchoolCode so each school appears once in the combo box even though the
            // data list holds one ClassObject per class; for a code shared by several classes, the
            // last class read is stored and stands in for the school.
            Hashtable schoolsAdded = new Hashtable();

            foreach (PrireRel.ObdeRa.Class.DL.ClassObject co in schoolData)
            {
                schoolsAdded[co.SchoolCode] = co;
            }

            ArrayList schoolUniqueList = new ArrayList();
            schoolUniqueList.AddRange(schoolsAdded.Values);

            // Synthetic "Alle" entry whose SchoolCode "-1" PerformSearch tests to mean "no school
            // restriction".
            PrireRel.ObdeRa.Class.DL.ClassObject c = new PrireRel.ObdeRa.Class.DL.ClassObject();
            c.SchoolCode = "-1";
            c.School = "Alle";

            PrireRel.Framework.Populator.Populate(ctrl.comboBoxSchools, schoolUniqueList, "School", "SchoolCode", true, "School", c);
            //Institutions
            ctrl.comboBoxInstitutions.Bind(DataManagerFactory.institutionDataManager.GetDataList(), "Name", "Alle");

            //Local area and districts
            ctrl.comboBoxLocalArea.Bind(DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", "Alle");

            // The general configuration can name a default district, which preselects both the
            // local area and the district.
            GeneralConfig config = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

            if (config.DefaultChairId != null)
            {
                // The district is looked up by the configured id as a string; if the lookup
                // returns null, neither combo box is preselected and the district box is not
                // filled in this branch.
                DistrictObject chairObj = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(config.DefaultChairId.Value.ToString());

                if (chairObj != null)
                {                    
                    // The local area combo box is keyed by clinic id, so the district's ClinicId
                    // selects its local area.
                    ctrl.comboBoxLocalArea.SelectedValue = chairObj.ClinicId.ToString();

                    // Only active districts of that local area are offered, the same filter
                    // LocalAreaChanged builds later.
                    DataFilterList filters = new DataFilterList();
                    filters.Add(new SingleFieldFilter("clinicId", chairObj.ClinicId.ToString()));
                    filters.Add(new SingleFieldFilter("isActive", true));

                    DataManagerFactory.districtDataManager.GetDataList(filters).Populate(ctrl.comboBoxDistrict, "Name", "Alle"); //Populate districts
                    // Selected after the list is filled, because before that the district combo
                    // box has no item with this value.
                    ctrl.comboBoxDistrict.SelectedValue = chairObj.ChairId.ToString();
                }               
            }
            else
            {
                // Without a default, districts are filtered by whatever value the local area box
                // currently holds after binding.
                DataFilterList filters = new DataFilterList();
                filters.Add(new SingleFieldFilter("clinicId", ctrl.comboBoxLocalArea.SelectedValue));
                filters.Add(new SingleFieldFilter("isActive", true));

                DataManagerFactory.districtDataManager.GetDataList(filters).Populate(ctrl.comboBoxDistrict, "Name", "Alle"); //Populate districts  
            }

            // A value that matched no item leaves SelectedIndex at -1; falling back to index 0
            // (the "Alle" entry added by the bind calls) keeps PerformSearch from reading a null
            // SelectedValue.
            if (ctrl.comboBoxDistrict.SelectedIndex == -1)
            {
                ctrl.comboBoxDistrict.SelectedIndex = 0;
            }
            if (ctrl.comboBoxLocalArea.SelectedIndex == -1)
            {
                ctrl.comboBoxLocalArea.SelectedIndex = 0;
            }

            //Family category
            PopulateFamilyCategory();

            //Children status
            PopulateStatus();

            #endregion

            //listen for the submit event on the form and then use PerformSearch

            ctrl.RequestPerformSearch += new EventHandler(PerformSearch);
          
            // Refilling the district box whenever the local area changes keeps the two combo boxes
            // consistent.
            ctrl.LocalAreaChanged += new EventHandler(LocalAreaChanged);

            ctrl.ExportToStatistics += new EventHandler(this.fc_ExportToStatistics);

            // SelectChild detaches and reattaches this handler itself while it works.
            this.ctrl.CleverListViewResult.ItemActivate += new EventHandler(SelectChild);

            this.ctrl.menuItemCreateActivities.Click += new EventHandler(menuItemCreateActivity_Click);
            this.ctrl.menuItemCreateMultiActivities.Click += new EventHandler(menuItemCreateMultiActivities_Click);
            this.ctrl.menuItemCreateConsents.Click += new EventHandler(menuItemCreateConsents_Click);
            this.ctrl.menuItemExport.Click += new EventHandler(this.menuItemExport_Click);
            this.ctrl.menuItemOpen.Click += new EventHandler(menuItemOpen_Click);
            this.ctrl.menuItemCreate.Click += new EventHandler(menuItemCreate_Click);
            this.ctrl.menuItemAssignHealthcarePerson.Click += new EventHandler(this.MenuItemAssignHealthcarePerson_Click);
            // Menu items are enabled or disabled each time the context menu opens, based on the
            // current result list and selection.
            this.ctrl.CleverListViewResult.ContextMenu.Popup += new EventHandler(this.ContextMenu_Popup);

            // The Open label differs between callback mode and standalone mode, matching the two
            // branches in SelectChild.
            if (this.IsCallbackRequired)
            {
                this.ctrl.menuItemOpen.Text = "&Vælg";
            }
            else
            {
                this.ctrl.menuItemOpen.Text = "&Åbn";
            }

            this.ctrl.MailMerge += new EventHandler(fc_MailMerge);

            #region DigitalPost

            this.ctrl.SendDigitalPost += new EventHandler(LaunchDigitalPost);

            #endregion

            // The control's new-search handler is called directly, after all handlers above have
            // been attached.
            this.ctrl.ButtonNewSearch_Click(null, null);

            if (this.IsCallbackRequired)
            {
                this.ctrl.menuItemOpen.Text = "&Vælg";
            }
            else
            {
                this.ctrl.menuItemOpen.Text = "&Åbn";
            }

            this.ctrl.buttonCancel.Click += new EventHandler(this.buttonCancel_Click);
            this.ctrl.buttonCreate.Click += new EventHandler(this.buttonCreate_Click);

            // Applies the initial dock state, using the height captured above.
            this.OnViewPortDockStateChanged();

            // This handler is attached last; it keeps Open enabled only while something is
            // selected.
            this.ctrl.CleverListViewResult.SelectedIndexChanged += new EventHandler(this.CleverListViewResult_SelectedIndexChanged);
            // Focus starts in the CPR box, the field that counts as a strong criterion.
            this.ctrl.TextBoxChildCPR.Select();
        }

        /// <summary>
        /// Populate the status combobox.
        /// </summary>
        private void PopulateStatus()
        {
            // The keyword items are copied into a new list, so inserting the two extra entries
            // does not change the keyword itself.
            Keyword status = DataManagerFactory.keywordManager.GetKeyword("patientStatus");
            List<KeywordItem> allItems = new List<KeywordItem>();
            allItems.AddRange(status.Items.ToArray());
            // Index 0 is "Alle" with value int.MinValue; PerformSearch treats index 0 as "no
            // status filter".
            KeywordItem itemAll = new KeywordItem(int.MinValue, "", "Alle");
            allItems.Insert(0, itemAll);
            // Index 1 is "<INGEN>" with value -2147483647 (int.MinValue + 1); PerformSearch treats
            // index 1 as "status is null" and does not use this value.
            KeywordItem itemNone = new KeywordItem(-2147483647, "", "<INGEN>");
            allItems.Insert(1, itemNone);
            // PerformSearch depends on the positions 0 and 1 of these entries, not on their
            // values.
            PrireRel.Framework.Populator.Populate(this.ctrl.ComboBoxStatus, allItems, "Text", "Value", true, "SortNo");
        }

        /// <summary>
        /// Populate the family category combobox.
        /// </summary>
        private void PopulateFamilyCategory()
        {
            // Same layout as PopulateStatus: "Alle" at index 0 and "<INGEN>" at index 1, which
            // PerformSearch turns into no filter and a null familyCategory filter.
            Keyword famCategory = DataManagerFactory.keywordManager.GetKeyword("familieKategori");
            List<KeywordItem> allItems = new List<KeywordItem>();
            allItems.AddRange(famCategory.Items.ToArray());
            KeywordItem itemAll = new KeywordItem(int.MinValue, "", "Alle");
            allItems.Insert(0, itemAll);
            KeywordItem itemNone = new KeywordItem(-2147483647, "", "<INGEN>");
            allItems.Insert(1, itemNone);
            PrireRel.Framework.Populator.Populate(this.ctrl.comboBoxFamilyCategory, allItems, "Text", "Value", true, "SortNo");
        }

        private void menuItemCreate_Click(object sender, System.EventArgs e)
        {
            this.createChild();
        }

        /// <summary>
        /// The sender is cast to ListView, so this handler is meant only for the result list's
        /// event.
        /// </summary>
        private void CleverListViewResult_SelectedIndexChanged(object sender, EventArgs e)
        {
            System.Windows.Forms.ListView view = (System.Windows.Forms.ListView)sender;
            this.ctrl.menuItemOpen.Enabled = view.SelectedItems.Count > 0;
        }

        private void createChild()
        {
            // The callback is given here, so createChildReturnDelegate receives the outcome of
            // function F1000.
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F1000", new PrireRel.ObdeRa.Framework.Delegates.UIPCallBackDelegate(this.createChildReturnDelegate));
            // A null view port is passed on purpose; what the framework does with it is decided
            // outside this class.
            args.ViewPort = null;
            this.OnFunctionLaunchRequest(this, args);
        }

        private void buttonCreate_Click(object sender, System.EventArgs e)
        {
            this.createChild();
        }

        /// <summary>
        /// Only a Successful completion has any effect; a canceled or failed creation leaves the
        /// search screen as it is.
        /// </summary>
        private void createChildReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                if (this.IsCallbackRequired)
                {
                    // In callback mode, the new child is passed on as this function's own result
                    // under the same "childObject" key that single-select SelectChild uses.
                    FunctionCompleteEventArgs _fcea1 = new FunctionCompleteEventArgs();
                    _fcea1.CompletionStatus = enumFunctionCompletionStatus.Successful;
                    _fcea1.ReturnValues["childObject"] = fcea.ReturnValues["childObject"];
                    base.OnFunctionCompletion(this, _fcea1);
                }
                else
                {
  
                    // In standalone mode, function F1100 is launched for the new child in a new
                    // view port keyed by the child's Cpr, and then this search function completes.
                    LaunchFunctionEventAgrs _e1 = new LaunchFunctionEventAgrs("F1100");
                    ChildObject co = (ChildObject)fcea.ReturnValues["childObject"];
                    _e1.FuncArgs["childObject"] = co;
                    _e1.ViewPort = ViewPortProvider.getNewViewPort(co.Cpr);
                    this.OnFunctionLaunchRequest(this, _e1);
                
                    FunctionCompleteEventArgs _e2 = new FunctionCompleteEventArgs();
                    fcea.CompletionStatus = enumFunctionCompletionStatus.Successful;
                    this.OnFunctionCompletion(this, _e2);
                }
            }
        }

        /// <summary>
        /// Completing with Canceled tells the caller that no child was chosen.
        /// </summary>
        private void buttonCancel_Click(object sender, System.EventArgs e)
        {
            FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
            args.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            this.OnFunctionCompletion(this, args);
        }
	
        /// <summary>
        /// In a view-port form, panelLow is shown at its designer height; otherwise it is collapsed
        /// to 0.
        /// </summary>
        public override void OnViewPortDockStateChanged()
        {
            if (this.IsViewPortForm)
            {
                this.ctrl.panelLow.Height = this.panelLowOriginalHeight;
            }
            else
            {
                this.ctrl.panelLow.Height = 0;
            }
        }

        /// <summary>
        /// Does nothing with an empty selection; otherwise the selected children go to function
        /// F750 under "children".
        /// </summary>
        private void fc_MailMerge(object sender, EventArgs e)
        {
            if (this.ctrl.CleverListViewResult.SelectedItems.Count == 0)
            {
                return;
            }
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F750");
            args.FuncArgs.Add("children", this.ctrl.CleverListViewResult.SelectedObjectsOfType<ChildObject>());
            this.OnFunctionLaunchRequest(this, args);
        }
		
        /// <summary>
        /// Same guard and argument shape as fc_MailMerge, but it launches function M1120.
        /// </summary>
        private void LaunchDigitalPost(object sender, EventArgs e)
        {
            if (this.ctrl.CleverListViewResult.SelectedItems.Count == 0)
            {
               return;
            }
            
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("M1120");
            args.FuncArgs.Add("children", this.ctrl.CleverListViewResult.SelectedObjectsOfType<ChildObject>());
            this.OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// The selected ChildObject array is passed under the key "childAndParentObjects" to
        /// function F9110.
        /// </summary>
        private void menuItemCreateMultiActivities_Click(object sender, EventArgs e)
        {
            if (this.ctrl.CleverListViewResult.SelectedItems.Count == 0)
            {
                return;
            }
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F9110");
            args.FuncArgs.Add("childAndParentObjects", this.ctrl.CleverListViewResult.SelectedObjectsOfType<ChildObject>());
            this.OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// The empty check uses the typed array itself, so selected rows that are not ChildObject
        /// are not counted.
        /// </summary>
        private void menuItemCreateConsents_Click(object sender, EventArgs e)
        {
            ChildObject[] children = this.ctrl.CleverListViewResult.SelectedObjectsOfType<ChildObject>();
            if (children.Length == 0)
            {
                return;
            }

            // Builds ChildIds in selection order, so entityIds[i] belongs to children[i].
            List<int> entityIds = new List<int>();
            foreach (ChildObject childObject in children)
            {
                entityIds.Add(childObject.ChildId);
            }

            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F6005");
            // F6005 is told the entities are children and, through showOnlyConsent, to show only
            // consent.
            args.FuncArgs["usageMode"] = enumContinuationUsageMode.Child;
            args.FuncArgs["showOnlyConsent"] = true;
            args.FuncArgs["entityIds"] = entityIds;
            args.FuncArgs["children"] = children;
            this.OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// Runs the start-up without arguments, which keeps multi-select on.
        /// </summary>
        public override void startFunction()
        {
            this.startFunction(null);
        }

        /// <summary>
        /// Selected child has been select and have been activated
        /// ie. selected and then enter pressed. Then selected child will be returned
        /// through a FunctionCompleteEventArgs.
        /// </summary>
        private void SelectChild(object sender, EventArgs e)
        {
            // Detaching the handler and disabling the list while this method runs stops a second
            // activation from starting a second completion or a second round of launches.
            this.ctrl.CleverListViewResult.ItemActivate -= new EventHandler(SelectChild);
            this.ctrl.CleverListViewResult.Enabled = false;
            
            if (this.IsCallbackRequired)
            {
                FunctionCompleteEventArgs _fcea = new FunctionCompleteEventArgs();
                _fcea.CompletionStatus = enumFunctionCompletionStatus.Successful;
                // In callback mode the result key depends on MultiSelect: an array under
                // "childObjects", or a single object under "childObject".
                if (this.ctrl.CleverListViewResult.MultiSelect)
                {
                    _fcea.ReturnValues["childObjects"] = this.ctrl.CleverListViewResult.SelectedObjectsOfType<ChildObject>();
                }
                else
                {
                    _fcea.ReturnValues["childObject"] = this.ctrl.CleverListViewResult.SelectedObjectOfType<ChildObject>();
                }
                // Only the standalone branch below attaches the handler again and enables the
                // list; in callback mode they stay detached and disabled once the function has
                // completed.
                base.OnFunctionCompletion(this, _fcea);
            }
            else 
            {
                try
                {
                    // True until the first view port is obtained, then false for every later
                    // child.
                    bool firstSearch = true;

                    // The loop casts every selected object to ChildObject; each child gets its own
                    // launch of F1100.
                    foreach (ChildObject child in this.ctrl.CleverListViewResult.SelectedObjects)
                    {
                        LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F1100");
                        args.FuncArgs["childObject"] = child;

                        args.ViewPort = ViewPortProvider.getNewViewPort(child.Cpr, firstSearch, true);

                        // A child whose view port comes back null is skipped without launching,
                        // and firstSearch stays true for the next child.
                        if (args.ViewPort != null)
                        {
                            firstSearch = false;
                            this.OnFunctionLaunchRequest(this, args);
                        }
                    }
                }
                finally
                {
                    // The finally block restores the list even if a launch throws, so the screen
                    // stays usable.
                    this.ctrl.CleverListViewResult.Enabled = true;
                    this.ctrl.CleverListViewResult.ItemActivate += new EventHandler(SelectChild);
                }
            }
        }

        /// <summary>
        /// Uses the same active, same-clinic filter as startFunction; the district box is refilled
        /// and therefore loses its previous selection.
        /// </summary>
        private void LocalAreaChanged(object sender, EventArgs e)
        {
            DataFilterList filters = new DataFilterList();
            filters.Add(new SingleFieldFilter("clinicId", ctrl.comboBoxLocalArea.SelectedValue));
            filters.Add(new SingleFieldFilter("isActive", true));

            DataManagerFactory.districtDataManager.GetDataList(filters).Populate(ctrl.comboBoxDistrict, "Name", "Alle"); //Populate districts
        }

        /// <summary>
        /// Detaches the handlers attached in startFunction; removing a newly created delegate works
        /// because delegates compare equal by target and method.
        /// </summary>
        public override void Close()
        {
            ctrl.RequestPerformSearch -= new EventHandler(PerformSearch);
            ctrl.LocalAreaChanged -= new EventHandler(LocalAreaChanged);
            ctrl.ExportToStatistics -= new EventHandler(this.fc_ExportToStatistics);
            this.ctrl.CleverListViewResult.ItemActivate -= new EventHandler(SelectChild);
            this.ctrl.CleverListViewResult.ContextMenu.Popup -= new EventHandler(this.ContextMenu_Popup);
            base.Close();
        }

        /// <summary>
		/// clears the childListView.
		/// then sets up an array of FilterObjects which will be used to create child filters.
		/// Then creates a DataFilterList object and iterate through the FilterObjects matching the entered data and adding filters to the 
		/// dataFilterList object, before getting the childObjects and inserting them into the 
		/// listview.
		/// </summary>
        private void PerformSearch(object sender, EventArgs e)
        {
            // The list is cleared before any validation, so a search aborted by the zip code check
            // or the warning leaves the list empty.
            ctrl.CleverListViewResult.Items.Clear();
            // Counts the archived filter when one is added, so that filter does not count toward
            // PERFORMANCE_THRESHOLD.
            int substractForArchived = 0;
            // Set when the CPR text is a valid CPR or long enough; either one skips the
            // slow-search warning.
            bool strongCriteriaExists = false;

            #region Prepare basic child filters

            //create a new DataFilterList
            log.Debug("Building filters for search.");
            PrireRel.Data.DataFilterList filterList = new PrireRel.Data.DataFilterList();


            #region Handle nullable types

            //Child CPR and names
            if (this.ctrl.TextBoxChildCPR.Text.Trim() != "")
            {
                // Dashes are removed so "010203-1234" and "0102031234" match the same stored
                // prefix.
                SingleFieldStartsWithFilter cprFilter = new SingleFieldStartsWithFilter("cpr", this.ctrl.TextBoxChildCPR.Text.Replace("-", ""));
                filterList.Add(cprFilter);
            }

       
            if (this.ctrl.TextBoxChildFirstname.Text.Trim() != "")
            {
                // Name fields are trimmed and matched by prefix, so "An" finds first names that
                // start with "An".
                SingleFieldStartsWithFilter firstNameFilter = new SingleFieldStartsWithFilter("firstName", this.ctrl.TextBoxChildFirstname.Text.Trim());
                filterList.Add(firstNameFilter);
            }
            

            if (this.ctrl.textBoxCalledName.Text.Trim() != "")
            {
                SingleFieldStartsWithFilter callednameFilter = new SingleFieldStartsWithFilter("calledName", this.ctrl.textBoxCalledName.Text.Trim());
                filterList.Add(callednameFilter);
            }
        

            if (this.ctrl.TextBoxChildSurname.Text.Trim() != "")
            {
                SingleFieldStartsWithFilter lastNameFilter = new SingleFieldStartsWithFilter("lastName", this.ctrl.TextBoxChildSurname.Text.Trim());
                filterList.Add(lastNameFilter);
            }

            //Familie kategori
            if (this.ctrl.comboBoxFamilyCategory.SelectedIndex > 0)
            {
                SingleFieldFilter filter;
                // Index 1 is the "<INGEN>" entry, which matches children whose family category is
                // null.
                if (this.ctrl.comboBoxFamilyCategory.SelectedIndex == 1)
                {
                    filter = new SingleFieldFilter("familyCategory", null);
                }                
                else
                {
                    filter = new SingleFieldFilter("familyCategory", this.ctrl.comboBoxFamilyCategory.SelectedValue);
                }
                filterList.Add(filter);
            }

            //Status
            if (this.ctrl.ComboBoxStatus.SelectedIndex > 0)
            {
                // "<INGEN>" requires both category and secondaryCategory to be null; any other
                // status becomes a FindChildStatusCategoryFilter on its parsed value.
                if (this.ctrl.ComboBoxStatus.SelectedIndex == 1)
                {
                    filterList.Add(new SingleFieldFilter("category", null));
                    filterList.Add(new SingleFieldFilter("secondaryCategory", null));
                }
                else
                {
                    filterList.Add(new FindChildStatusCategoryFilter(int.Parse(this.ctrl.ComboBoxStatus.SelectedValue.ToString())));
                }
            }

            //Age range
            if (ctrl.maskedTextBoxAgeIntervalFrom.ValidateText() != null || ctrl.maskedTextBoxAgeIntervalTo.ValidateText() != null)
            {
                // When only one bound is entered, the other keeps its default; entering only "to"
                // searches birthdays from 1753-12-31 up to that date.
                DateTime ageFromDate = new DateTime(1753, 12, 31); //1753-01-01 is minimum DateTime accepted by SQLServer !!!
                DateTime toDate = DateTime.MaxValue; //never use new DateTime(9998,12,31) this reports an error in SQLServer, use DateTime.MaxValue instead!!!

                if (ctrl.maskedTextBoxAgeIntervalFrom.ValidateText() != null)
                {
                    ageFromDate = (DateTime)ctrl.maskedTextBoxAgeIntervalFrom.ValidateText();
                }
                if (ctrl.maskedTextBoxAgeIntervalTo.ValidateText() != null)
                {
                    toDate = (DateTime)ctrl.maskedTextBoxAgeIntervalTo.ValidateText();
                
                }
                // Both inputs are read as birth dates and sent to the filter as entered, not as
                // ages.
                SingleFieldDateRangeFilter ageFilter = new SingleFieldDateRangeFilter("birthDay", ageFromDate, toDate);
                filterList.Add(ageFilter);
            }

            //District
            if (!this.ctrl.comboBoxDistrict.SelectedValue.Equals("-1"))
            {
                // Skipped when the district box holds the "-1" value; a box with no selection
                // would throw here, which the index fallback in startFunction prevents.
                SingleFieldFilter districtFilter = new SingleFieldFilter("district", this.ctrl.comboBoxDistrict.SelectedValue);
                filterList.Add(districtFilter);
            }

            //Address
            if (this.ctrl.textBoxAddress.Text.Trim() != "")
            {
                // Address and phone use contains matching, unlike the prefix matching used for
                // names and CPR.
                filterList.Add(new SingleFieldContainsFilter("primaryAddress", this.ctrl.textBoxAddress.Text.Trim()));
            }

            //zip code
            if (this.ctrl.textBoxZipCode.Text.Trim() != "")
            {
                int zipCode;
                // A zip code that is not a number stops the search with a message; no other
                // filters are applied.
                if (!Int32.TryParse(ctrl.textBoxZipCode.Text.Trim(), out zipCode))
                {
                    MessageBox.Show("Postnummeret skal være et tal.", "", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }
                filterList.Add(new SingleFieldFilter("primaryZipCode", zipCode));
            }

            //phone
            if (ctrl.textBoxPhone.Text.Trim() != "")
            {
                filterList.Add(new SingleFieldContainsFilter("primaryPhone", ctrl.textBoxPhone.Text.Trim()));
            }

            //day caretaker
            if (!ctrl.comboBoxHealthCarePerson.SelectedValue.Equals("-1"))
            {
                // The selected caretaker's value is parsed as an int for FindChildPersonFilter.
                filterList.Add(new FindChildPersonFilter(int.Parse(ctrl.comboBoxHealthCarePerson.SelectedValue.ToString())));
            }

            #endregion

            //gender

            if (this.ctrl.checkBoxFilterGirls.Checked && !ctrl.checkBoxFilterBoys.Checked)
            {
                // The gender filter is added only when exactly one box is checked; both or neither
                // checked means no gender restriction.
                filterList.Add(new SingleFieldFilter("gender", "0"));
            }
            else if (!this.ctrl.checkBoxFilterGirls.Checked && ctrl.checkBoxFilterBoys.Checked)
            {
                filterList.Add(new SingleFieldFilter("gender", "1"));
            }            


            //Hide archived
            if (ctrl.checkBoxFilterArchived.Checked && !ctrl.checkBoxFilterNotArchived.Checked)
            {
                // The archived filter follows the same rule: one box checked filters, both or
                // neither means no filter.
                filterList.Add(new SingleFieldFilter("archived", true));
                substractForArchived++; //Size of filter list will include the show archived filter, but we don't want to count it in this case
            }
            else if (!this.ctrl.checkBoxFilterArchived.Checked && ctrl.checkBoxFilterNotArchived.Checked)
            {
                filterList.Add(new SingleFieldFilter("archived", false));
                substractForArchived++; //Size of filter list will include the show archived filter, but we don't want to count it in this case
            }


            //Hide passive
            if (ctrl.checkBoxFilterPassive.Checked && !ctrl.checkBoxFilterActive.Checked)
            {
                // The passive filter follows the same rule but counts toward the threshold, unlike
                // archived.
                filterList.Add(new SingleFieldFilter("passive", true));
            }
            else if (!this.ctrl.checkBoxFilterPassive.Checked && ctrl.checkBoxFilterActive.Checked)
            {
                filterList.Add(new SingleFieldFilter("passive", false));
            }

            #region unassigned children
            //Group
            bool unassigned = ctrl.checkBoxNoGroup.Checked;

            #endregion

            #endregion

            #region No activity after

            // These stay null unless "no activity after" is checked; FindChildren receives them as
            // separate arguments, not as filters.
            DateTime? fromDate = null;
            Int32? activityTypeCode = null;
            Int32? bookingStatusCode = null;

            if (this.ctrl.checkBoxNoActivityAfterDate.Checked)
            {
                // The picker date is the cut-off used whenever the checkbox is checked, even if
                // type and status are left at "Alle".
                fromDate = this.ctrl.dateTimePickerActivitiesAfterDate.Value;
                if (this.ctrl.comboBoxActivityType.SelectedIndex > 0) //first index is always Alle, which is cleared be the datafacade
                {
                    activityTypeCode = Int32.Parse((string)this.ctrl.comboBoxActivityType.SelectedValue);
                }

                if (this.ctrl.comboBoxActivityStatus.SelectedIndex > 0) //first index is always Alle, which is cleared be the datafacade
                {
                    // The parsed status code is passed through enumBookingStatus before being
                    // stored as an int.
                    bookingStatusCode = (int)Enum.ToObject(typeof(enumBookingStatus), (Int32.Parse((string)ctrl.comboBoxActivityStatus.SelectedValue)));
                }
            }
            #endregion

            #region Schools and institutions

            // Null means no class restriction; it is set only when class criteria match at least
            // one class.
            Int32[] classIds = null;

            PrireRel.Data.DataFilterList classFilterList = new PrireRel.Data.DataFilterList();

            // The "-1" SchoolCode is the synthetic "Alle" entry added in startFunction.
            if ((string)ctrl.comboBoxSchools.SelectedValue != "-1")
            {
                // The combo box items are the ClassObject instances chosen per school, so the
                // school code is read from the selected item.
                PrireRel.ObdeRa.Class.DL.ClassObject co = (PrireRel.ObdeRa.Class.DL.ClassObject)ctrl.comboBoxSchools.SelectedItem;
                classFilterList.Add(new SingleFieldFilter("schoolCode", co.SchoolCode));
                
            }

            if (ctrl.textBoxClassLevel.Text.Length > 0)
            {
                // Class level is passed as typed, while the branch is upper-cased, so "b" and "B"
                // find the same branch.
                classFilterList.Add(new SingleFieldFilter("classLevel", ctrl.textBoxClassLevel.Text));
            }

            if (ctrl.textBoxClassBranch.Text.Length > 0)
            {
                classFilterList.Add(new SingleFieldFilter("classBranch", ctrl.textBoxClassBranch.Text.ToUpper()));
            }

            // Stays null when the institution box holds "-1"; otherwise it is sent as a separate
            // FindChildren argument.
            Int32? institutionId = null;
            if (!ctrl.comboBoxInstitutions.SelectedValue.Equals("-1"))
            {
                institutionId = Int32.Parse(ctrl.comboBoxInstitutions.SelectedValue.ToString());
            }
            #endregion

            // Index 0 is "Alle"; any other local area adds a filter and counts toward the
            // threshold.
            if (ctrl.comboBoxLocalArea.SelectedIndex > 0)
            {
                SingleFieldFilter localAreaFilter = new SingleFieldFilter("localarea", this.ctrl.comboBoxLocalArea.SelectedValue);
                filterList.Add(localAreaFilter);
            }

            //Number of actual filters used in search excluding archived child filter because the check for performance warning
            //does not depend on those

            //CPR filter has been notwithstanding the unique identifier flag taken into consideration
            if (PrireRel.Framework.Validators.IsCPRValid(this.ctrl.TextBoxChildCPR.Text.Replace("-", "").Trim()))
            {
                // A valid CPR is strong even if it is shorter than ID_MINIMUM_LENGTH_NO_WARNING.
                strongCriteriaExists = true;
            }

            if (this.ctrl.TextBoxChildCPR.Text.Trim().Replace("-", "").Length >= ID_MINIMUM_LENGTH_NO_WARNING)
            {
                strongCriteriaExists = true;
            }

            // Class, institution, group and activity criteria are not in filterList and never
            // count; for example, last name plus "not archived" gives 2 - 1 = 1.
            int filterCount = filterList.Count - substractForArchived;

            // Answering Yes aborts so the user can add criteria, leaving the list empty; No goes
            // on with the search.
            if (strongCriteriaExists == false && filterCount < PERFORMANCE_THRESHOLD)
            {

                // Show warning message if only few criteria have been entered and it may take a long time to perform the search.    
                if (MessageBox.Show("Du har valgt at søge på kun ganske få kriterier, søgningen kan derfor tage lang tid. Ønsker du at angive flere kriterier før søgningen foretages?","Advarsel",MessageBoxButtons.YesNo, MessageBoxIcon.Warning) ==  DialogResult.Yes)
                {      
                    return;
                }
            }


            #region Using different criteria to gather list of matching classes

            // If the class criteria return no classes at all, no children can be present.

            if (classFilterList.Count > 0)
            {
                // Class criteria are resolved to class ids before the child search, because
                // FindChildren takes class ids and not class filters.
                DataList classList = DataManagerFactory.classDataManager.GetDataList(classFilterList);

                if (classList.Count > 0)
                {
                    classIds = new Int32[classList.Count];

                    int counter = 0;
                    foreach (ClassObject classObject in classList)
                    {
                        // Fills the array in the order the class list returns its classes.
                        classIds.SetValue(classObject.ClassId, counter);
                        counter++;
                    }
                }
                else
                {
                    log.Debug("No classes found, we don't have to search for children...");
                    MessageBox.Show("Der findes ikke nogen klasser inden for kriteriet.", "", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    // An empty class match ends the search early, because no child can belong to a
                    // class that was not found.
                    return;
                }
            }
            #endregion

            #region Find children

            //get array of child objects
            log.Debug("begin search for child, must be followed by end!");

            // Status messages with true bracket the server call; the final count below is sent
            // with false.
            TMCStatusMessageHandler.Info("Søger efter børn...", true);

            // All criteria meet here: the filter list plus class ids, institution, the no-group
            // flag and the three activity values.
            ChildObject[] children = DataManagerFactory.childDataManager.FindChildren(filterList, classIds, institutionId, unassigned, fromDate, activityTypeCode, bookingStatusCode);

            log.Debug("got : " + children.Length + " elements from the server");

            log.Debug("end search for child");

            TMCStatusMessageHandler.Info("Søgning færdig.", true);
            TMCStatusMessageHandler.Info("Indsætter børn i liste.", true);

            log.Debug("inserting " + children.Length + " child elements in list");

            ctrl.CleverListViewResult.Populate(children);

            log.Debug("done inserting " + children.Length + " child elements in list");

            // Exactly one child gets the singular wording; zero and several get the plural.
            if (children.Length == 1)
            {
                TMCStatusMessageHandler.Info(children.Length + " barn fundet", false);
            }
            else
            {
                TMCStatusMessageHandler.Info(children.Length + " børn fundet", false);
            }

            #endregion

            // only set selected index if result is greater than 0.
            if (children.Length != 0)
            {
                // Selecting and focusing the first row lets Enter raise ItemActivate and reach
                // SelectChild.
                this.ctrl.CleverListViewResult.Items[0].Selected = true;
                this.ctrl.CleverListViewResult.Items[0].Focused = true;
                this.ctrl.CleverListViewResult.Focus();
            }
        }


        private void ButtonClose_Click(object sender, System.EventArgs e)
        {
            // Create a FunctionCompleteEventArgs object, place the required values in it and raise the
            // event so that the startFunction function in the UI layer will get informed about its own closing.
            FunctionCompleteEventArgs fc = new FunctionCompleteEventArgs();
            // Raises completion with a default FunctionCompleteEventArgs, with no completion
            // status set here.
            this.OnFunctionCompletion(this, fc);
        }

        #region ContextMenu

        private void ContextMenu_Popup(object sender, EventArgs e)
        {
            // The full-list print needs only some result; every other item needs at least one
            // selected row.
            this.ctrl.menuItemPrintFullList.Enabled = this.ctrl.CleverListViewResult.Items.Count > 0;
            this.ctrl.menuItemOpen.Enabled = this.ctrl.CleverListViewResult.SelectedItems.Count > 0;
            this.ctrl.menuItemCreateActivities.Enabled = this.ctrl.CleverListViewResult.SelectedItems.Count > 0;
            this.ctrl.menuItemExport.Enabled = (this.ctrl.CleverListViewResult.SelectedItems.Count > 0);
            this.ctrl.menuItemCreateMultiActivities.Enabled = this.ctrl.CleverListViewResult.SelectedItems.Count > 0;
            this.ctrl.menuItemCreateStatistics.Enabled = this.ctrl.CleverListViewResult.SelectedItems.Count > 0;
            this.ctrl.menuItemPrintJournal.Enabled = this.ctrl.CleverListViewResult.SelectedItems.Count > 0;
            this.ctrl.menuItemMailMerge.Enabled = this.ctrl.CleverListViewResult.SelectedItems.Count > 0;

            #region DigitalPost

            this.ctrl.menuItemSendDigital.Enabled = this.ctrl.CleverListViewResult.SelectedItems.Count > 0;
            this.ctrl.menuItemAssignHealthcarePerson.Enabled = this.ctrl.CleverListViewResult.SelectedItems.Count > 0;

            #endregion
        }

        private void menuItemCreateActivity_Click(object sender, EventArgs e)
        {
            // One standard activity is launched per selected child; an empty selection launches
            // nothing.
            foreach (ChildObject childObject in this.ctrl.CleverListViewResult.SelectedObjects)
            {
                ChildUIHelper.LaunchStandardActivity(this, childObject);
            }
        }

        private void menuItemExport_Click(object sender, EventArgs e)
        {
            MessageBox.Show("denne funktion er ikke implementeret endnu.", "Info");
        }

        private void menuItemOpen_Click(object sender, EventArgs e)
        {
            // Runs the same path as activating an item, so Open follows the same callback and
            // standalone rules.
            this.SelectChild(null, null);
        }

        private void fc_ExportToStatistics(object sender, EventArgs e)
        {
            StatisticsSelectionForm form = new StatisticsSelectionForm();

            // The dialog is owned by the form that contains the control; only OK starts the export
            // of the selected children.
            if (form.ShowDialog(this.MainControl.FindForm()) == DialogResult.OK)
            {
                StatisticsExportHelper helper = new StatisticsExportHelper();
                helper.Export(this.ctrl.CleverListViewResult.SelectedObjectsOfType<ChildObject>(), form.StatisticsExportType.Value);
            }
        }

        private void MenuItemAssignHealthcarePerson_Click(object sender, EventArgs e)
        {
            // F1510 returns the chosen local area, district and person through
            // AssignHealthCarePersonReturnDelegate.
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F1510", new PrireRel.ObdeRa.Framework.Delegates.UIPCallBackDelegate(AssignHealthCarePersonReturnDelegate));

            base.OnFunctionLaunchRequest(this, args);

        }

        private void AssignHealthCarePersonReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                // Uses the selection as it is when the callback runs, not when the menu item was
                // clicked.
                foreach (ChildObject child in this.ctrl.CleverListViewResult.SelectedObjects)
                {
                    // The values are cast to int?, so a null return value clears that field on the
                    // child.
                    child.localArea = (int?)fcea.ReturnValues["LocalAreaId"];
                    child.District = (int?)fcea.ReturnValues["DistrictId"];
                    child.HealthcarePerson = (int?)fcea.ReturnValues["PersonId"];

                    // Each child is saved separately, one Update call per selected row.
                    DataManagerFactory.childDataManager.Update(child);                    
                }
                // Exactly one updated child gets the singular message; any other count gets the
                // plural.
                if (this.ctrl.CleverListViewResult.SelectedObjects.Count == 1)
                {
                    TMCStatusMessageHandler.Info(this.ctrl.CleverListViewResult.SelectedObjects.Count + " barn opdateret", false);
                }
                else
                {
                    TMCStatusMessageHandler.Info(this.ctrl.CleverListViewResult.SelectedObjects.Count + " børn opdateret", false);
                }
            }
        }

        #endregion
    }
}
