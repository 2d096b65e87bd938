/*
 * Runs a search screen for parent relations and returns what the user picks. The control is built
 * in startFunction, which also wires every UI event to handlers in this class, so each handler
 * expects startFunction to have run first. PerformSearch turns the filled-in fields into a
 * DataFilterList and fills the result list, which ParentSearchResultViewFormat renders column by
 * column. Selected rows are then either handed back to a calling function through
 * OnFunctionCompletion when a callback is required, or passed to other functions through
 * OnFunctionLaunchRequest with function IDs and argument keys.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Delegates;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.Journal.UI;
using PrireRel.ObdeRa.Journal.BM;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.UI.FindParent.Filters;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.Parent.UI.FindParent
{
    public class FindParentUIP : BaseUIP
    {
        #region Field

        /// <summary>
        /// Created in startFunction and reused by every handler, so none of them guard against it
        /// being null.
        /// </summary>
        private FindParentControl ctrl;
        /// <summary>
        /// Height of panelLow as designed, kept so OnViewPortDockStateChanged can restore it after
        /// collapsing the panel to zero.
        /// </summary>
        private int panelLowOriginalHeight;

        #endregion

        #region Constructor

        public FindParentUIP()
        {
            FunctionID = "F2300";
            FunctionName = "Søg personlig relation";
        }

        #endregion

        #region Override

        public override void startFunction()
        {
            startFunction(null);
        }

        /// <summary>
        /// Builds and configures the control, binds the filter combo boxes and hooks up all
        /// handlers. An args value of null behaves like the parameterless overload.
        /// </summary>
        public override void startFunction(FunctionArguments args)
        {
            ctrl = new FindParentControl();

            // Multi-select stays on unless the caller passes a bool under "MultiSelectsAllowed". A
            // missing key or a non-bool value leaves it true, because the as-cast yields null.
            bool multiSelectsAllowed = true;

            if(args != null)
            {
                bool? probableArgBool = args["MultiSelectsAllowed"] as bool?;

                if(probableArgBool != null)
                {
                    multiSelectsAllowed = (bool)probableArgBool;
                }
            }

            ctrl.cleverListViewResult.MultiSelect = multiSelectsAllowed;

            // Must be read before OnViewPortDockStateChanged runs below, since that call may set
            // the height to 0 and the original would then be lost.
            panelLowOriginalHeight = ctrl.panelLow.Height;

            MainControl = ctrl;

            ctrl.buttonCancel.Click += buttonCancel_Click;
            ctrl.RequestPerformSearch += PerformSearch;
            ctrl.buttonCreate.Click += CreateParent;
            ctrl.cleverListViewResult.ItemActivate += SelectParent;
            // Only active persons are offered. The third argument is the entry text for no
            // restriction, which PerformSearch recognises by the value "-1".
            ctrl.comboBoxHealthcarePerson.Bind(DataManagerFactory.personDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", "Alle");
            DataManagerFactory.keywordManager.Populate("patientStatus", ctrl.comboBoxStatus, "Alle");
            ctrl.Load += new EventHandler(ctrl_Load);

            // In callback mode the open item returns the selection to the caller instead of
            // opening it, so its label changes to match.
            if (IsCallbackRequired)
            {
                ctrl.menuItemOpen.Text = "&Vælg"; 
            }
            else
            {
                ctrl.menuItemOpen.Text = "&Åbn";
            }

            ctrl.MailMerge += new EventHandler(fp_MailMerge);
            // Applies the panel height for the current dock state once at start, since the
            // override is otherwise only called on later changes.
            OnViewPortDockStateChanged();
            ctrl.cleverListViewResult.SelectedIndexChanged += new EventHandler(CleverListViewResult_SelectedIndexChanged);
            ctrl.menuItemCreateActivities.Click += new EventHandler(menuItemCreateActivities_Click);
            ctrl.menuItemCreateMultiActivities.Click += new EventHandler(menuItemCreateMultiActivities_Click);
            ctrl.menuItemCreateConsents.Click += new EventHandler(menuItemCreateConsents_Click);
            ctrl.menuItemOpen.Click += new EventHandler(menuItemOpen_Click);
            ctrl.menuItemCreate.Click += new EventHandler(menuItemCreate_Click);
            ctrl.menuItemAssignHealthcarePerson.Click += MenuItemAssignHealthcarePerson_Click;
            ctrl.cleverListViewResult.ListViewFormat = new ParentSearchResultViewFormat();
            ctrl.contextMenu1.Popup += new System.EventHandler(contextMenu1_Popup);
            //-- versendelse via SF
            ctrl.SendDigitalPost += new EventHandler(SendDigitalPost);
            // Index 0 is the blank entry. PerformSearch skips it, so int.Parse only ever sees "1"
            // to "4".
            ctrl.ComboBoxCareLevel.Items.AddRange(new object[] { "", "1", "2", "3", "4" });
        }

        /// <summary>
        /// Passes all selected rows as ParentObject[] under "parents". Nothing is launched when no
        /// row is selected.
        /// </summary>
        private void SendDigitalPost(object sender, EventArgs e)
        {
            if (ctrl.cleverListViewResult.SelectedItems.Count == 0)
            {
                return;
            }
            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("M1120");
            args.FuncArgs.Add("parents", ctrl.cleverListViewResult.SelectedObjectsOfType<ParentObject>());
            OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// Same pattern as SendDigitalPost, but the selected parents go under the key
        /// "childAndParentObjects".
        /// </summary>
        private void menuItemCreateMultiActivities_Click(object sender, EventArgs e)
        {
            if (ctrl.cleverListViewResult.SelectedItems.Count == 0)
            {
                return;
            }

            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F9110");
            args.FuncArgs.Add("childAndParentObjects", ctrl.cleverListViewResult.SelectedObjectsOfType<ParentObject>());
            OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// Passes the selection twice, as a list of Ids under "entityIds" and as the objects under
        /// "parents", together with the Parent usage mode and the consent-only flag. Two selected
        /// parents with Ids 7 and 9 give entityIds [7, 9].
        /// </summary>
        private void menuItemCreateConsents_Click(object sender, EventArgs e)
        {
            ParentObject[] arg = ctrl.cleverListViewResult.SelectedObjectsOfType<ParentObject>();

            if(arg.Length == 0)
            {
                return;
            }

            List<int> _selectedIds = new List<int>();

            foreach (ParentObject dn in arg)
            {
                _selectedIds.Add(dn.Id);
            }

            LaunchFunctionEventAgrs _launchArgs = new LaunchFunctionEventAgrs("F6005");
            _launchArgs.FuncArgs["usageMode"] = enumContinuationUsageMode.Parent;
            _launchArgs.FuncArgs["showOnlyConsent"] = true;
            _launchArgs.FuncArgs["entityIds"] = _selectedIds;
            _launchArgs.FuncArgs["parents"] = arg;
            OnFunctionLaunchRequest(this, _launchArgs);
        }

        /// <summary>
        /// Enables the selection-dependent items just before the menu shows. Open and
        /// create-activities are also switched off by the selection handler, while print-journal
        /// and mail-merge are only ever switched on here. The assign item is set both ways on every
        /// popup.
        /// </summary>
        private void contextMenu1_Popup(object sender, System.EventArgs e)
        {
            if (ctrl.cleverListViewResult.SelectedItems.Count > 0)
            {
                ctrl.menuItemOpen.Enabled = true;
                ctrl.menuItemCreateActivities.Enabled = true;
                ctrl.menuItemPrintJournal.Enabled = true;
                ctrl.menuItemMailMerge.Enabled = true;
            }

            ctrl.menuItemAssignHealthcarePerson.Enabled = ctrl.cleverListViewResult.SelectedItems.Count > 0;
        }

        private void fp_MailMerge(object sender, EventArgs e)
        {
            if (ctrl.cleverListViewResult.SelectedItems.Count == 0)
            {
                return;
            }

            LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F750");
            args.FuncArgs.Add("parents", ctrl.cleverListViewResult.SelectedObjectsOfType<ParentObject>());
            OnFunctionLaunchRequest(this, args);
        }

        /// <summary>
        /// Forwards to the same method as the Create button, with null sender and args, which
        /// CreateParent does not read.
        /// </summary>
        private void menuItemCreate_Click(object sender, System.EventArgs e)
        {
            CreateParent(null, null);
        }

        /// <summary>
        /// Shares SelectParent with list activation, so double-clicking a row and choosing the menu
        /// item behave the same.
        /// </summary>
        private void menuItemOpen_Click(object sender, System.EventArgs e)
        {
            SelectParent(null, null);
        }

        /// <summary>
        /// Launches one standard activity per selected row. With nothing selected the loop does
        /// nothing.
        /// </summary>
        private void menuItemCreateActivities_Click(object sender, EventArgs e)
        {
            foreach (ParentObject parent in ctrl.cleverListViewResult.SelectedObjects)
            {
                ParentUIHelper.LaunchStandardActivity(this, parent);
            }
        }

        /// <summary>
        /// The sender is cast to the custom ListView, which holds only because this handler is
        /// attached to cleverListViewResult alone.
        /// </summary>
        void CleverListViewResult_SelectedIndexChanged(object sender, EventArgs e)
        {
            PrireRel.Controls.ListView clv = (PrireRel.Controls.ListView)sender;
            ctrl.menuItemOpen.Enabled = clv.SelectedItems.Count > 0;
            ctrl.menuItemCreateActivities.Enabled = clv.SelectedItems.Count > 0;
        }

        /// <summary>
        /// The bottom panel is only shown when the function sits in a viewport form and is
        /// collapsed to height 0 otherwise.
        /// </summary>
        public override void OnViewPortDockStateChanged()
        {
            if (IsViewPortForm)
            {
                ctrl.panelLow.Height = panelLowOriginalHeight;
            }
            else
            {
                ctrl.panelLow.Height = 0;
            }
        }

        #endregion

        /// <summary>
        /// Puts the cursor in the ID box when the control loads, so the user can start typing a CPR
        /// straight away.
        /// </summary>
        void ctrl_Load(object sender, EventArgs e)
        {
            ctrl.textBoxId.Focus();
        }

        /// <summary>
        /// A search with fewer filters than this, and no sufficiently long ID, asks the user to
        /// confirm before running.
        /// </summary>
        private const int PERFORMANCE_THRESHOLD = 2;

        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// An ID of at least this many characters, after removing dashes and spaces at the ends,
        /// counts as selective enough to skip the warning.
        /// </summary>
        private const int ID_MINIMUM_LENGTH_NO_WARNING = 6;

        /// <summary>
        /// Each non-empty field adds one filter, all gathered into a single list. A date range
        /// whose missing end gets an open bound counts as one filter, and so does a combo box left
        /// past its first entry. The search then runs once and its result replaces the list.
        /// </summary>
        private void PerformSearch(object sender, EventArgs e)
        {
            bool anyIdWithMinLength = false;
            log.Debug("Building filters for search.");

            //  Danner foretagender
            DataFilterList filters = new DataFilterList();

            //  Medtag alle, som har barselsdato i valgt tidsrum
            if (ctrl.maskedTextBoxDeliveryDateFrom.ValidateText() != null || ctrl.maskedTextBoxDeliveryDateTo.ValidateText() != null)
            {
                //  Opdaterer varigheds tidsrum
                DateTime from = new DateTime(1753, 12, 31);
                // When only the To date is given, the From bound falls back to this fixed early
                // date. When only From is given, To is open-ended, so the range stays one filter
                // either way.
                DateTime to = DateTime.MaxValue;

                if (ctrl.maskedTextBoxDeliveryDateFrom.ValidateText() != null)
                {
                    from = (DateTime)ctrl.maskedTextBoxDeliveryDateFrom.ValidateText();
                }

                if (ctrl.maskedTextBoxDeliveryDateTo.ValidateText() != null)
                {
                    to = (DateTime)ctrl.maskedTextBoxDeliveryDateTo.ValidateText();
                }

                filters.Add(new SingleFieldDateRangeFilter("pregnancyDueDate", from, to));
            }

            //  Har telefonnr
            if (ctrl.textBoxPhone.Text != "")
            {
                SingleFieldStartsWithFilter phoneFilter = new SingleFieldStartsWithFilter("phone", ctrl.textBoxPhone.Text);
                filters.Add(phoneFilter);
            }

            //  Har addresse
            if (ctrl.textBoxAddress.Text != "")
            {
                SingleFieldStartsWithFilter addressFilter = new SingleFieldStartsWithFilter("address", ctrl.textBoxAddress.Text);
                filters.Add(addressFilter);
            }

            //  filter cpr/id nr
            if (ctrl.textBoxId.Text != "")
            {
                // Dashes are stripped so "010203-1234" is matched as the prefix "0102031234".
                // Partial input such as "0102" still works because the filter matches from the
                // start of the field.
                SingleFieldStartsWithFilter cprFilter = new SingleFieldStartsWithFilter("cpr", ctrl.textBoxId.Text.Replace("-", "").Trim());
                filters.Add(cprFilter);
            }

            //  Har for navn
            if (ctrl.textBoxFirstName.Text != "")
            {
                SingleFieldStartsWithFilter nameFilter = new SingleFieldStartsWithFilter("firstName", ctrl.textBoxFirstName.Text);
                filters.Add(nameFilter);
            }

            //  Har efternavn
            if (ctrl.textBoxLastName.Text != "")
            {
                SingleFieldStartsWithFilter lastNameFilter = new PrireRel.Data.Filters.SingleFieldStartsWithFilter("lastName", ctrl.textBoxLastName.Text);
                filters.Add(lastNameFilter);
            }

            //  Alder
            if (ctrl.maskedTextBoxAgeIntervalFrom.ValidateText() != null || ctrl.maskedTextBoxAgeIntervalTo.ValidateText() != null)
            {
                //  Opdaterer alders tidsrum
                DateTime from = new DateTime(1753, 12, 31);
                // Same open-bound handling as the delivery date range, applied to birth dates. The
                // boxes therefore hold dates, not ages in years.
                DateTime to = DateTime.MaxValue;

                if (ctrl.maskedTextBoxAgeIntervalFrom.ValidateText() != null)
                {
                    from = (DateTime)ctrl.maskedTextBoxAgeIntervalFrom.ValidateText();
                }

                if (ctrl.maskedTextBoxAgeIntervalTo.ValidateText() != null)
                {
                    to = (DateTime)ctrl.maskedTextBoxAgeIntervalTo.ValidateText();
                }

                SingleFieldDateRangeFilter ageFilter = new SingleFieldDateRangeFilter("birthDay", from, to);
                filters.Add(ageFilter);
            }

            //  Status
            if (ctrl.comboBoxStatus.SelectedIndex > 0)
            {
                // Index 0 is treated as no restriction, so only a real status adds a filter.
                SingleFieldFilter CategoryFilter = new SingleFieldFilter("category", ctrl.comboBoxStatus.SelectedValue);
                filters.Add(CategoryFilter);
            }

            // Sundhedsplejerske
            if (!ctrl.comboBoxHealthcarePerson.SelectedValue.Equals("-1"))
            {
                // The value is parsed as the person's integer key. Any value other than "-1" is
                // assumed to be numeric here.
                filters.Add(new FindParentPersonFilter(int.Parse(ctrl.comboBoxHealthcarePerson.SelectedValue.ToString())));
            }

            // Omsorgsniveau filter
            if (ctrl.ComboBoxCareLevel.SelectedIndex > 0)
            {
                // Filters on the number shown in the box, for example selecting "3" adds careLevel
                // = 3.
                filters.Add(new SingleFieldFilter("careLevel", int.Parse(ctrl.ComboBoxCareLevel.Text)));
            }

            // A valid CPR disables the warning, as does the length check below. For example
            // "0102031234" has 10 characters, which is at least 6, so the search runs without
            // asking.
            string strippedCpr = ctrl.textBoxId.Text.Replace("-", "").Trim();
            if (PrireRel.Framework.Validators.IsCPRValid(strippedCpr))
            {
                anyIdWithMinLength = true;
            }

            if (ctrl.textBoxId.Text.Trim().Replace("-", "").Length >= ID_MINIMUM_LENGTH_NO_WARNING)
            {
                anyIdWithMinLength = true;
            }

            // The confirm dialog is only reached when both earlier conditions are true, because of
            // short-circuiting. A search on last name alone gives 1 filter and no ID, so the user
            // is asked, and declining returns before any query.
            if (!anyIdWithMinLength && filters.Count < PERFORMANCE_THRESHOLD && !UIHelper.SearchPerformanceWarningContinueAnyway())
            {
                return;
            }

            // The finally block restores the cursor and writes the end log entry even when the
            // data call or list population throws.
            try
            {
                TMCStatusMessageHandler.Info("Søger efter forældre...", true);
                log.Debug("begin search for parents, must be followed by end!");
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor;

                // The query result is copied into a list so the count and the population use the
                // same materialised rows.
                List<ParentObject> result = DataManagerFactory.parentDataManager.GetDataList(filters).ToList<ParentObject>();
                TMCStatusMessageHandler.Info("Indsætter personer i liste.", true);
                ctrl.cleverListViewResult.Populate(result);

                // Only the noun form changes: a count of 1 uses the singular, and every other
                // count, 0 included, uses the plural.
                if (result.Count == 1)
                {
                    TMCStatusMessageHandler.Info("Søgning færdig. " + result.Count + " person fundet.", true);
                }
                else
                {
                    TMCStatusMessageHandler.Info("Søgning færdig. " + result.Count + " personer fundet.", true);
                }

                // Selecting the first row fires SelectedIndexChanged, which enables the open and
                // create-activities menu items. Focus moves to the list so Enter can activate it.
                if (result.Count > 0)
                {
                    //  Selekter og focus første resultat
                    ctrl.cleverListViewResult.Items[0].Selected = true;
                    ctrl.cleverListViewResult.Items[0].Focused = true;
                    ctrl.cleverListViewResult.Focus();
                }
            }
            finally
            {
                System.Windows.Forms.Cursor.Current = Cursors.Arrow;
                log.Debug("end search for parents");
            }
        }

        /// <summary>
        /// Launch parent screen
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void SelectParent(object sender, EventArgs e)
        {
            // Nothing happens without a selection. Both branches read the current selection
            // directly from the list.
            if (ctrl.cleverListViewResult.SelectedItems.Count > 0)
            {
                /* Hvis der skal returneres til en anden funktion. Fx i forhold til 
                 * søg og brug funktioner*/
                if (IsCallbackRequired)
                {
                    //  Danner event args
                    FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
                    fcea.CompletionStatus = enumFunctionCompletionStatus.Successful;
                    
                    // The return key follows the list's selection mode: a single object under
                    // "parentObject", or an array under "parentObjects". The caller must read the
                    // key that matches the MultiSelect value it asked for.
                    if (ctrl.cleverListViewResult.MultiSelect == false)
                    {
                        fcea.ReturnValues["parentObject"] = ctrl.cleverListViewResult.SelectedObjectOfType<ParentObject>();
                    }
                    else
                    {
                        fcea.ReturnValues["parentObjects"] = ctrl.cleverListViewResult.SelectedObjectsOfType<ParentObject>();
                    }

                    OnFunctionCompletion(this, fcea);
                }
                else
                {
                    // Only the first viewport actually obtained is requested with firstVP true. A
                    // null viewport skips that parent without launching it and without clearing
                    // the flag, so the next parent still counts as first.
                    bool firstVP = true;
                    foreach (ParentObject parentObject in ctrl.cleverListViewResult.SelectedObjects)
                    {
                        LaunchFunctionEventAgrs args = new LaunchFunctionEventAgrs("F2100");
                        args.FuncArgs["parentObject"] = parentObject;

                        // The viewport is requested per parent using the CPR as its key.
                        args.ViewPort = ViewPortProvider.getNewViewPort(parentObject.Cpr, firstVP, true);

                        if (args.ViewPort == null)
                        {
                            continue;
                        }

                        firstVP = false;

                        OnFunctionLaunchRequest(this, args);
                    }
                }
            }
        }

        /// <summary>
        /// Create and launch edit parent screen
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void CreateParent(object sender, EventArgs e)
        {
            // Registers createParentReturnDelegate so the outcome of the create function comes
            // back to this screen. The ViewPort is set to null explicitly rather than taken from a
            // CPR as in SelectParent.
            LaunchFunctionEventAgrs _args = new LaunchFunctionEventAgrs("F2000", new UIPCallBackDelegate(createParentReturnDelegate), null);
            _args.title = "Opret ny relation";
            _args.ViewPort = null;
            OnFunctionLaunchRequest(this, _args);
        }

        /// <summary>
        /// A newly created parent is passed straight back to this screen's own caller under
        /// "parentObject", as if it had been picked from the list. When no callback is required, or
        /// creation did not succeed, this method does nothing.
        /// </summary>
        private void createParentReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                if (this.IsCallbackRequired)
                {
                    FunctionCompleteEventArgs args = new FunctionCompleteEventArgs();
                    args.CompletionStatus = enumFunctionCompletionStatus.Successful;
                    args.ReturnValues["parentObject"] = fcea.ReturnValues["parentObject"];
                    OnFunctionCompletion(this, args);
                }
            }
        }
        #region Event Delegates

        /// <summary>
        /// Ends the function with status Canceled and no return values.
        /// </summary>
        private void buttonCancel_Click(object sender, EventArgs e)
        {
            FunctionCompleteEventArgs fcea = new FunctionCompleteEventArgs();
            fcea.CompletionStatus = enumFunctionCompletionStatus.Canceled;
            OnFunctionCompletion(this, fcea);
        }

        private void MenuItemAssignHealthcarePerson_Click(object sender, EventArgs e)
        {
            LaunchFunctionEventAgrs launchFunctionEventAgrs = new LaunchFunctionEventAgrs("F1510", AssignHealthCarePersonReturnDelegate);
            OnFunctionLaunchRequest(this, launchFunctionEventAgrs);
        }

        /// <summary>
        /// On success, the three returned IDs are written onto every selected row object. The casts
        /// to int? accept null values in ReturnValues. The status message counts the rows that were
        /// changed.
        /// </summary>
        private void AssignHealthCarePersonReturnDelegate(FunctionCompleteEventArgs fcea)
        {
            if (fcea.CompletionStatus == enumFunctionCompletionStatus.Successful)
            {
                foreach (ParentObject parent in ctrl.cleverListViewResult.SelectedObjects)
                {
                    parent.LocalArea = (int?) fcea.ReturnValues["LocalAreaId"];
                    parent.District = (int?) fcea.ReturnValues["DistrictId"];
                    parent.HealthcarePerson = (int?)fcea.ReturnValues["PersonId"];
                }

                if(ctrl.cleverListViewResult.SelectedObjects.Count == 1)
                { 
                    TMCStatusMessageHandler.Info(ctrl.cleverListViewResult.SelectedObjects.Count + " forælder opdateret", false);
                }
                else
                {
                    TMCStatusMessageHandler.Info(ctrl.cleverListViewResult.SelectedObjects.Count + " forældre opdateret", false);
                }
            }
        }
        #endregion
    }

    /// <summary>
    /// Builds the text, sort key and style for each result row from whatever column headers the
    /// list defines.
    /// </summary>
    public class ParentSearchResultViewFormat : ListViewFormat
    {
        /// <summary>
        /// Loaded once when the format is created and used to look up healthcare person names.
        /// Persons added afterwards are not in it.
        /// </summary>
        private DataList personDL;

        public ParentSearchResultViewFormat()
        {
            personDL = DataManagerFactory.personDataManager.GetDataList();
        }

        /// <summary>
        /// Builds three parallel lists with one entry per column, in header order, which
        /// CLVI.Populate expects. Columns are matched on lower-cased header text, and any header
        /// not listed here shows "?".
        /// </summary>
        public override void Populate(CleverListViewItem CLVI)
        {
            ParentObject po = (ParentObject)CLVI.Tag;
            List<string> textValues = new List<string>();
            List<object> sortValues = new List<object>();
            List<SubItemStyle> subItemStyles = new List<SubItemStyle>();

            // Red text on the row's own background, applied only to the address cell of parents
            // with address protection.
            SubItemStyle protectionStyle = new SubItemStyle(Color.Red, CLVI.BackColor);

            foreach (ColumnHeader colHeaderLoopVariable in this.ColumnHeaders)
            {
                // Stays null for every column except a protected address, and null is added to the
                // style list so it stays aligned with the text list.
                SubItemStyle subItemStyle = null;
                //  Switch alt efter hvad kolonnen viser
                switch (colHeaderLoopVariable.Text.ToLower())
                {
                    case "cpr/id nr.":
                        string cpr = Formatter.MassageCPRString(po.Cpr);
                        textValues.Add(cpr);
                        // The shown text is the formatted CPR, but sorting uses the date taken
                        // from it, so the column sorts by birth date rather than by string.
                        sortValues.Add(AgeCalculator.CprToDateNoExceptions(po.Cpr));
                        break;
                    case "fornavn":
                        textValues.Add(po.FirstName);
                        sortValues.Add(po.FirstName);
                        break;
                    case "efternavn":
                        textValues.Add(po.LastName);
                        sortValues.Add(po.LastName);
                        break;
                    case "adresse":
                        string adrText = po.Address;
                        textValues.Add(adrText);
                        sortValues.Add(adrText);

                        if (po.AddressProtection)
                        {
                            subItemStyle = protectionStyle;
                        }
                        break;
                    case "telefon":
                        string phoneText = po.Phone;
                        textValues.Add(phoneText);
                        sortValues.Add(phoneText);
                        break;
                    // A missing due date shows as empty text, while the nullable value itself is
                    // used for sorting.
                    case "terminsdato":
                        if(po.PregnancyDueDate.HasValue)
                        {
                            textValues.Add(po.PregnancyDueDate.Value.ToString("dd-MM-yyyy"));
                        }
                        else
                        {
                            textValues.Add("");
                        }
                        sortValues.Add(po.PregnancyDueDate);
                        break;
                    case "omsorgsniveau":
                        textValues.Add(po.CareLevel.HasValue ? po.CareLevel.Value.ToString() : "");
                        sortValues.Add(po.CareLevel);
                        break;
                    // Shows an empty name when the parent has no healthcare person or the key is
                    // not in personDL, so unknown keys do not throw.
                    case "sundhedsplejerske":
                        string name = "";
                        if (po.HealthcarePerson.HasValue)
                        {
                            if (personDL.ContainsDataObjectWithKey(po.HealthcarePerson.ToString()))
                            {
                                PersonObject person = (PersonObject)personDL.GetDataObjectByKey(po.HealthcarePerson.ToString());
                                name = person.Name;
                            }
                        }

                        textValues.Add(name);
                        sortValues.Add(name);
                        break;
                    default:
                        textValues.Add("?");
                        sortValues.Add("?");
                        break;
                }
                subItemStyles.Add(subItemStyle);
            }

            CLVI.Populate(textValues, sortValues, subItemStyles);
        }
    }
}
