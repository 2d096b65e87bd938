/*
 * Lists booking activities in a list view and lets the user open, create, delete, print, change
 * status of, send notifications for and add continuation notes to them. It works either for all
 * activities, filtered by date, local area, person, status and type (Normal mode), or for one
 * child or parent passed in as "entityObject" (Relation mode). startFunction picks the mode,
 * builds the matching control, fills the filter combo boxes and the context menu, then calls
 * refreshData. PrepareData turns the control state into a DataFilterList and loads or refreshes
 * the shared DataList. It then hands over to dataReady on the UI thread, which wires the control's
 * events and binds the list once. Most actions become function launch requests that carry
 * FuncArgs.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using log4net;
using PrireRel.Calendar.Interfaces;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.ObdeRa.Activity;
using PrireRel.ObdeRa.Activity.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;
using PrireRel.ObdeRa.LocalArea.DL;
using PrireRel.ObdeRa.Person.DL;
using PrireRel.ObdeRa.Print;
using PrireRel.Framework;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Journal.UI;
using PrireRel.ObdeRa.Journal.BM;
using DataObject = PrireRel.Data.DataObject;

namespace PrireRel.ObdeRa.Activity.UI.ViewActivities
{
    /// <summary>
    /// Presenter for function F9500. Most branches below depend on which control exists, because
    /// startFunction creates only one of _ctrlVA and _ctrlVAChild.
    /// </summary>
    public class ViewActivitiesUIP : BaseUIP
    {
        /// <summary>
        /// Parameterless delegate that PrepareData uses to run dataReady on the control's thread
        /// through ISynchronizeInvoke.Invoke.
        /// </summary>
        private delegate void dataReadyFunc();

        /// <summary>
        /// Relation lists one entity's activities; Normal lists all activities and has filter combo
        /// boxes. startFunction sets the mode from whether the arguments hold "entityObject".
        /// </summary>
        private enum modes { Relation, Normal };

        private modes mode { get; set; }

        #region private members
        
        private ctrlViewActivities _ctrlVA;
        
        private ctrlViewActivitiesChild _ctrlVAChild;

        /// <summary>
        /// The list view taken from whichever control was created, so the menu and action code
        /// works the same way in both modes.
        /// </summary>
        private PrireRel.ObdeRa.Controls.ListView CLV;

        /// <summary>
        /// Created on the first PrepareData call and refreshed in place after that, so the list
        /// view stays bound to this same object once dataReady has bound it.
        /// </summary>
        private DataList _activities;
        /// <summary>
        /// district and localarea are filled only in Relation mode, from the child's or parent's
        /// ids, and createActivity passes them on.
        /// </summary>
        private DistrictObject district = null;
        private LocalAreaObject localarea = null;
        /// <summary>
        /// The child or parent whose activities are shown in Relation mode. Its UniqueKey filters
        /// on patientId, and it is forwarded to new activities. It stays null in Normal mode.
        /// </summary>
        protected DataObject entityObject = null;

        #endregion

        static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        #region Context Menu

        /// <summary>
        /// The menu entries are created once per instance. setupContextMenu adds them to the list
        /// view's menu, and ContextMenu_Popup switches their Enabled state.
        /// </summary>
        MenuItem menuItemOpen = new MenuItem("Åben");
        MenuItem menuItemOpenActivity = new MenuItem("Åben aktivitet(er)\tAlt+Enter");
        MenuItem menuItemCreate = new MenuItem("Opret");
        MenuItem menuItemDelete = new MenuItem("Slet");
        MenuItem menuItemPrintActivity = new MenuItem("Udskriv aktivitet(er)");
        MenuItem menuItemPrintList = new MenuItem("Udskriv liste");
        MenuItem menuItemCreateContinuationNote = new MenuItem("Opret kontinuationsnotat");
        MenuItem menuItemChangeActivityStatus = new MenuItem("&Status");
        MenuItem menuItemSendNotifications = new MenuItem("Udsend &beskeder");
        #endregion

        #region Constructor and initialization

        public ViewActivitiesUIP()
        {
            this.FunctionID = "F9500";
            this.FunctionName = "View activities";
        }

        public override void startFunction()
        {
            this.startFunction(null);
        }

        public override void startFunction(PrireRel.ObdeRa.Framework.FunctionArguments args)
        {
            // Any argument set that contains the "entityObject" key selects Relation mode, even
            // when its value is null. In that mode the child control is used and no filter combo
            // boxes are filled.
            if (args != null && args.Contains("entityObject"))
            {
                this.mode = modes.Relation;

                _ctrlVAChild = new ctrlViewActivitiesChild();
                // Both controls start disabled. dataReady treats a disabled control as not yet
                // wired, hooks its events and binds the list once.
                _ctrlVAChild.Enabled = false;

                CLV = _ctrlVAChild.CLV;
                this.MainControl = _ctrlVAChild;

                entityObject = (DataObject)args["entityObject"];
                if (entityObject != null)
                {
                    // Only ChildObject and ParentObject supply a local area and a district. For
                    // any other entity type both stay null, and createActivity passes only the
                    // entity.
                    if (entityObject is PrireRel.ObdeRa.Child.DL.ChildObject)
                    {
                        PrireRel.ObdeRa.Child.DL.ChildObject childObject = (PrireRel.ObdeRa.Child.DL.ChildObject)entityObject;
                        if (childObject.localArea.HasValue)
                        {
                            localarea = (LocalAreaObject)DataManagerFactory.localAreaDataManager.GetObjectByID(childObject.localArea.Value.ToString());
                        }
                        if (childObject.District.HasValue)
                        {
                            district = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(childObject.District.Value.ToString());
                        }
                    }
                    else if (entityObject is PrireRel.ObdeRa.Parent.DL.ParentObject)
                    {
                        PrireRel.ObdeRa.Parent.DL.ParentObject parentObject = (PrireRel.ObdeRa.Parent.DL.ParentObject)entityObject;
                        if (parentObject.LocalArea.HasValue)
                        {
                            localarea = (LocalAreaObject)DataManagerFactory.localAreaDataManager.GetObjectByID(parentObject.LocalArea.Value.ToString());
                        }
                        if (parentObject.District.HasValue)
                        {
                            district = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(parentObject.District.Value.ToString());
                        }
                    }
                }
            }
            else
            {
                this.mode = modes.Normal;

                _ctrlVA = new ctrlViewActivities();
                _ctrlVA.Enabled = false;

                CLV = _ctrlVA.CLV;
                this.MainControl = _ctrlVA;

                //Populate comboboxes
                _ctrlVA.comboBoxLocalArea.Bind(DataManagerFactory.localAreaDataManager.GetDataList(new SingleFieldFilter("isActive", true)), "Name", "Alle");

                // The configured default chair is looked up as a district. Its ClinicId preselects
                // the local area combo box, but only if that clinic is among the active local
                // areas bound just above.
                GeneralConfig generalConfigForDefaultDistrict = (GeneralConfig) ConfigFactory.configuration(GeneralConfig.ConfigID);
                if (generalConfigForDefaultDistrict.DefaultChairId.HasValue)
                {
                    DistrictObject districtObject =
                        (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(generalConfigForDefaultDistrict.DefaultChairId.Value.ToString());
                    if (districtObject != null)
                    {
                        if (_ctrlVA.comboBoxLocalArea.ContainsValue(districtObject.ClinicId))
                        {
                            // Actually set the local area/chair
                            _ctrlVA.comboBoxLocalArea.SelectedValue = districtObject.ClinicId.ToString();
                        }
                        else
                        {
                            log.Warn("Not setting default district/localarea because district specified in config is inactive.");
                        }
                    }
                }
                // The default local area is set before the SelectedIndexChanged handler is
                // attached. So this explicit call builds the person list for it once, and later
                // selection changes rebuild the list through the handler.
                updatePersonList();
                _ctrlVA.comboBoxLocalArea.SelectedIndexChanged += new EventHandler(comboBoxLocalArea_SelectedIndexChanged);

                // PrepareData adds a status or type filter only when the index is above 0, so the
                // first entry of each combo box means no filter.
                DataManagerFactory.keywordManager.Populate("bookingStatus", _ctrlVA.comboBoxActivityStatus, "Alle");

                DataManagerFactory.activityTypeDataManager.GetDataList(new SingleFieldFilter("isArchived", false)).Populate(_ctrlVA.comboBoxActivityType, "Description", "Alle");
            }

            CLV.ListViewFormat = new ActivitiesListViewFormat();

            this.setupContextMenu();

            // Called last because PrepareData reads the control and combo boxes set up above.
            this.refreshData(null, null);
        }


        /// <summary>
        /// Builds the menu in a fixed order: open, create, delete, the Status submenu, send
        /// notifications, a separator, continuation note, open activity (Normal mode only), a
        /// separator, then the two print entries. Handlers are attached here too, so a second call
        /// would add duplicate entries and duplicate handlers.
        /// </summary>
        private void setupContextMenu()
        {
            CLV.ContextMenu.MenuItems.Add(this.menuItemOpen);
            CLV.ContextMenu.MenuItems.Add(this.menuItemCreate);
            CLV.ContextMenu.MenuItems.Add(this.menuItemDelete);

            CLV.ContextMenu.MenuItems.Add(menuItemChangeActivityStatus); // "&Status" 
            Keyword keywordStatus = DataManagerFactory.keywordManager.GetKeyword("bookingStatus");
            if (keywordStatus != null)
            {
                // Copying into an ArrayList lets the items be sorted by SortNo without reordering
                // the keyword's own collection. Each submenu entry keeps its KeywordItem in Tag
                // for StatusMenuItem_Click.
                var items = new ArrayList(keywordStatus.Items);
                items.Sort(new PrireRel.Framework.PropertySort("SortNo"));
                foreach (KeywordItem item in items)
                {
                    MenuItem itemMenuChangeActivityStatus = menuItemChangeActivityStatus.MenuItems.Add(item.Text);
                    itemMenuChangeActivityStatus.Tag = item;
                    itemMenuChangeActivityStatus.Click += StatusMenuItem_Click;
                }
            }
            else
            {
                // Without the keyword, the Status entry stays in the menu but has no submenu
                // entries.
                log.WarnFormat("Unexpected. BookingStatus keyword not found.");
            }

            CLV.ContextMenu.MenuItems.Add(menuItemSendNotifications);
            menuItemSendNotifications.Click += MenuItemSendNotifications_Click;

            CLV.ContextMenu.MenuItems.Add(new MenuItem("-"));

            CLV.ContextMenu.MenuItems.Add(this.menuItemCreateContinuationNote);

            switch (mode)
            {
                case modes.Relation:
                    break;
                case modes.Normal:
                    CLV.ContextMenu.MenuItems.Add(this.menuItemOpenActivity);
                    break;
            }

            // Add menu items after open activity
            if (CLV.ContextMenu.MenuItems[CLV.ContextMenu.MenuItems.Count - 1].Text != "-")
                CLV.ContextMenu.MenuItems.Add(new MenuItem("-"));

            CLV.ContextMenu.MenuItems.Add(this.menuItemPrintActivity);
            CLV.ContextMenu.MenuItems.Add(this.menuItemPrintList);

            menuItemOpen.Click += new EventHandler(editActivityOrOpenRelation);
            // Makes Open the menu's default entry, which WinForms shows in bold.
            menuItemOpen.DefaultItem = true;
            menuItemCreate.Click += new EventHandler(createActivity);
            menuItemDelete.Click += new EventHandler(removeActivity);
            menuItemPrintActivity.Click += new EventHandler(printActivity);
            menuItemPrintList.Click += new EventHandler(MenuItemPrintList_Click);
            menuItemOpenActivity.Click += new EventHandler(openActivity);
            menuItemCreateContinuationNote.Click += new EventHandler(CreateContinuationNote);

            CLV.ContextMenu.Popup += new EventHandler(ContextMenu_Popup);
        }

        private void MenuItemSendNotifications_Click(object sender, EventArgs e)
        {
            // Passes only the selected ActivityObject items, through SelectedObjectsOfType, to the
            // helper that builds and shows the notifications.
            ActivityHelper.CreateAndShowNotifications(this, CLV.SelectedObjectsOfType<ActivityObject>());
        }

        private void StatusMenuItem_Click(object sender, EventArgs e)
        {
            // The Tag holds the KeywordItem set in setupContextMenu, and its Value must parse as
            // an integer. For example, a Value of "3" sets Status to 3 on every selected activity,
            // and each activity is saved by its own Update call. A non-numeric Value changes
            // nothing and only logs a warning.
            KeywordItem keywordItemStatus = (KeywordItem)((MenuItem)sender).Tag;
            if (keywordItemStatus != null)
            {
                int intValue;
                if (int.TryParse(keywordItemStatus.Value, out intValue))
                {
                    // The foreach casts each selected object to ActivityObject, so the selection
                    // is expected to hold only activities.
                    foreach (ActivityObject activityObject in CLV.SelectedObjects)
                    {
                        activityObject.Status = intValue;
                        DataManagerFactory.activityDataManager.Update(activityObject);
                    }
                }
                else
                {
                    log.WarnFormat(
                        "Unexpected. A BookingStatus KeywordItem did not contain a number value. KeywordItem.Text={0}. KeywordItem.Value={1}.",
                        keywordItemStatus.Text, keywordItemStatus.Value);
                }
            }
        }

        /// <summary>
        /// Requests function F6005 in Activity usage mode. With several activities selected it
        /// sends a list of activity and header pairs; with one it sends a single header and the
        /// entityId; with none it does nothing. Activities without an EntityId are skipped in both
        /// cases.
        /// </summary>
        private void CreateContinuationNote(object sender, EventArgs e)
        {
            if (CLV.SelectedObjects.Count > 1)
            {
                // Create list of tuples: activity and notetext(descriptive, multiple notes with this will require this more than ids)
                var activitiesToSaveWithNote = new List<Tuple<ActivityObject, string>>();
                foreach (ActivityObject selActivity in CLV.SelectedObjects)
                {
                    if (selActivity.EntityId.HasValue == true)
                    {
                        BookingTypeObject activityType = (BookingTypeObject)DataManagerFactory.activityTypeDataManager.GetObjectByID(selActivity.TypeId.ToString());
                        // The header joins the start time, the activity type description and the
                        // booking id with " - ". If the type lookup returns null, ?. yields null,
                        // which string.Format writes as an empty middle part.
                        string noteHeader = string.Format("{0} - {1} - {2}", selActivity.CEStartTime, activityType?.Description, selActivity.BookingId);
                        var tuple = new Tuple<ActivityObject, string>(selActivity, noteHeader);
                        activitiesToSaveWithNote.Add(tuple);
                    }
                }

                // If no selected activity has an EntityId, there is nothing to attach a note to,
                // so no function is launched.
                if (activitiesToSaveWithNote.Count == 0)
                    return;

                // Set journalnote to mode where function operates on list
                LaunchFunctionEventAgrs fargs;
                // The shared header is the longest one. For example, headers of 28 and 31
                // characters give the 31-character one. On equal lengths, the stable
                // OrderByDescending keeps selection order, so the first one wins. First cannot
                // throw here because the list was checked to be non-empty.
                fargs = new LaunchFunctionEventAgrs("F6005");
                fargs.FuncArgs["usageMode"] = enumContinuationUsageMode.Activity;
                //Indicate 'class' list of entityId and notetext and global noteheader
                fargs.FuncArgs["activitiesToSaveWithNote"] = activitiesToSaveWithNote;
                // Add custom title to journalnoteuip
                fargs.FuncArgs["customTitle"] = "Kontinuationsnotat for valgte aftaler";
                // Set global noteheader to the longest noteheader in selected activities list
                fargs.FuncArgs["customTitleNoteHeader"] = activitiesToSaveWithNote
                            .OrderByDescending(x => x.Item2.Length)
                            .First()
                            .Item2;

                // open continuationnoteform
                OnFunctionLaunchRequest(this, fargs);
            }
            else if (CLV.SelectedObjects.Count == 1)
            {
                // The pattern match also checks the type, so a single selection that is not an
                // activity does nothing.
                if (CLV.SelectedObjects[0] is ActivityObject selActivity)
                {
                    if (selActivity.EntityId.HasValue == true)
                    {
                        BookingTypeObject activityType = (BookingTypeObject)DataManagerFactory.activityTypeDataManager.GetObjectByID(selActivity.TypeId.ToString());
                        string noteHeader = $"{selActivity.CEStartTime} - {activityType?.Description} - {selActivity.BookingId}";

                        // Set journalnote to mode where function operates on single activity
                        LaunchFunctionEventAgrs fargs;
                        fargs = new LaunchFunctionEventAgrs("F6005");
                        fargs.FuncArgs["usageMode"] = enumContinuationUsageMode.Activity;
                        fargs.FuncArgs["noteHeader"] = noteHeader;
                        fargs.FuncArgs["entityId"] = selActivity.EntityId.Value;

                        // open continuationnoteform
                        OnFunctionLaunchRequest(this, fargs);
                    }
                }
            }
        }

        private void MenuItemPrintList_Click(object sender, EventArgs e)
        {
            CLV.Print("", "Aftalebog", true, true);
        }
        #endregion

        #region method PrepareData
        /// <summary>
        /// Builds the filter from the current control and loads or refreshes _activities. It
        /// reports the count in Normal mode, then runs dataReady, marshalled to the control's
        /// thread when called from another thread.
        /// </summary>
        private void PrepareData()
        {
            if(mode == modes.Normal)
                TMCStatusMessageHandler.Info("Henter aktiviteter", true);

            DataFilterList filter = new DataFilterList();
            // The existing control, not mode, chooses the filters. The child control filters only
            // on the entity's UniqueKey as patientId; the main control uses the date range and the
            // combo boxes.
            if (_ctrlVAChild != null)
            {
                filter.Add(new SingleFieldFilter("patientId", this.entityObject.UniqueKey));
            }
            if (_ctrlVA != null)
            {
                filter.Add(new SingleFieldDateRangeFilter("startTime", _ctrlVA.dateTimePickerFromDate.Value, _ctrlVA.dateTimePickerEndDate.Value));
                
                // The local area, person and status filters are each wrapped separately. A filter
                // that throws is logged and left out, while the others still apply.
                try
                {
                    if (_ctrlVA.comboBoxLocalArea.SelectedIndex != 0)
                    {
                        filter.Add(new BookingClinicFilter(_ctrlVA.comboBoxLocalArea.SelectedValue.ToString(), (ICalendarResourceProvider)DataManagerFactory.districtDataManager));
                    }
                }
                catch(Exception ex)
                {
                    log.Warn("Unable to use localarea combobox for filtering.", ex);
                }

                try
                {
                    // SelectedValue must parse as an int for the primaryDentistId filter. A parse
                    // failure goes to the catch, and the person filter is left out.
                    if (_ctrlVA.comboBoxHealthCarePerson.SelectedIndex > 0)
                    {
                        //filtrer på tilknyttet tandlæge...
                        filter.Add(new SingleFieldFilter("primaryDentistId", int.Parse(_ctrlVA.comboBoxHealthCarePerson.SelectedValue.ToString())));
                    }
                }
                catch (Exception ex)
                {
                    log.Warn("Unable to use healthcareperson combobox for filtering.", ex);
                }

                try
                {
                    if (_ctrlVA.comboBoxActivityStatus.SelectedIndex > 0)
                    {
                        filter.Add(new SingleFieldFilter("status", _ctrlVA.comboBoxActivityStatus.SelectedValue.ToString()));
                    }
                }
                catch (Exception ex)
                {
                    log.Warn("Unable to use ActivityStatus combobox for filtering.", ex);
                }

                if (_ctrlVA.comboBoxActivityType.SelectedIndex > 0)
                {
                    filter.Add(new SingleFieldFilter("bookingTypeId", _ctrlVA.comboBoxActivityType.SelectedValue.ToString()));
                }
            }
            // Reusing the DataList after the first load keeps the binding made in dataReady valid.
            // Only its Filters are swapped, and Refresh reloads it.
            if (_activities == null)
                _activities = PrireRel.ObdeRa.Data.DataManagerFactory.activityDataManager.GetDataList(filter);
            else
            {
                _activities.Filters = filter;
                _activities.Refresh();
            }

            log.Debug("_activities.count=" + _activities.Count);

            if (mode == modes.Normal)
            { 
                // The singular text is used only for exactly one activity; 0 and 2 or more use the
                // plural.
                if (_activities.Count == 1)
                    TMCStatusMessageHandler.Info(_activities.Count.ToString() + " aktivitet fundet", true);
                else
                    TMCStatusMessageHandler.Info(_activities.Count.ToString() + " aktiviteter fundet", true);
            }
                

            // Whichever control exists supplies Invoke. Invoke waits until dataReady has run on
            // that control's thread, and then PrepareData returns.
            ISynchronizeInvoke syncInvoke;
            if (_ctrlVA != null)
                syncInvoke = _ctrlVA;
            else
                syncInvoke = _ctrlVAChild;

            if (syncInvoke.InvokeRequired)
            {
                syncInvoke.Invoke(new dataReadyFunc(this.dataReady), null); //delagate to main thread
                return;
            }
            
            this.dataReady();
        }
        #endregion

        #region method updatePersonList
        /// <summary>
        /// Works only in Normal mode, as it uses _ctrlVA. Index 0 or no selection lists all active
        /// persons; otherwise it lists the active dentists of the selected LocalAreaObject.
        /// </summary>
        private void updatePersonList()
        {
            ArrayList personList = null;
            if (_ctrlVA.comboBoxLocalArea.SelectedIndex <= 0)
            {
                personList = PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetDataList(new PrireRel.Data.Filters.SingleFieldFilter("isActive", true)).ToArrayList();
            }
            else
            {
                LocalAreaObject localAreaObject = (LocalAreaObject)_ctrlVA.comboBoxLocalArea.SelectedItem;
                personList = localAreaObject.ActiveDentists(DataManagerFactory.personDataManager);
            }
            
            // A placeholder person with DentistId -1 and the name "Alle" is handed to Populator
            // together with the person list.
            PersonObject nullObject = new PersonObject();
            nullObject.DentistId = -1;
            nullObject.Name = "Alle";
            PrireRel.Framework.Populator.Populate(_ctrlVA.comboBoxHealthCarePerson, personList, "Name", "UniqueKey", true, "Name", nullObject);

            if (_ctrlVA.comboBoxHealthCarePerson.Items.Count > 0)
            {
                // Preselects the logged-in user's UserId when it matches a value in the list, and
                // otherwise the first entry. PrepareData filters on the person only when the index
                // is above 0.
                if (_ctrlVA.comboBoxHealthCarePerson.ContainsValue(PrireRel.Framework.Statics.TMCUser.UserId.ToString()))
                {
                    _ctrlVA.comboBoxHealthCarePerson.SelectedValue = PrireRel.Framework.Statics.TMCUser.UserId.ToString();
                }
                else
                {
                    _ctrlVA.comboBoxHealthCarePerson.SelectedIndex = 0;
                }
            }
        }
        #endregion

        /// <summary>
        /// Called when search button click
        /// </summary>
        private void refreshData(object sender, EventArgs e)
        {
            // dataReady also wires this method to the controls' RequestRefresh event.
            this.PrepareData();
        }

        /// <summary>
        /// Acts once per control. The disabled state set in startFunction marks a control as not
        /// yet wired, so the first call hooks its events, binds the DataList and enables the
        /// control, and later refreshes skip both blocks. Both blocks bind the same _activities
        /// object.
        /// </summary>
        private void dataReady()
        {
            if (_ctrlVA != null && !_ctrlVA.Enabled)
            {
                _ctrlVA.Create += new EventHandler(createActivity);
                _ctrlVA.Remove += new EventHandler(removeActivity);
                _ctrlVA.RequestRefresh += new EventHandler(refreshData);

                _ctrlVA.Edit += new EventHandler(editActivityOrOpenRelation);
                _ctrlVA.OpenActivity += new EventHandler(openActivity);

                _ctrlVA.Enabled = true;

                CLV.DataList = _activities;
            }

            if (_ctrlVAChild != null && !_ctrlVAChild.Enabled)
            {
                _ctrlVAChild.Create += new EventHandler(createActivity);
                _ctrlVAChild.Remove += new EventHandler(removeActivity);
                _ctrlVAChild.RequestRefresh += new EventHandler(refreshData);

                _ctrlVAChild.Edit += new EventHandler(editActivityOrOpenRelation);
                _ctrlVAChild.OpenActivity += new EventHandler(openActivity);

                _ctrlVAChild.Enabled = true;

                CLV.DataList = _activities;
            }
        }

        private void createActivity(object sender, EventArgs e)
        {
            // Requests function F9100 with the title "Ny aktivitet" and whatever context is known.
            // In Normal mode it sends the chosen person and local area. The configured default
            // chair goes as the district unless the chosen local area does not contain it; with no
            // local area chosen, the default chair goes unchanged. In Relation mode it sends the
            // entity's local area and district found in startFunction.
            LaunchFunctionEventAgrs fargs = new LaunchFunctionEventAgrs("F9100");
            if (_ctrlVA != null)
            {
                GeneralConfig generalConfigForDefaultDistrict = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);
                DistrictObject districtObject = null;
                if (generalConfigForDefaultDistrict.DefaultChairId.HasValue)
                {
                    districtObject = (DistrictObject)DataManagerFactory.districtDataManager.GetObjectByID(generalConfigForDefaultDistrict.DefaultChairId.Value.ToString());
                }

                if (_ctrlVA.comboBoxHealthCarePerson.SelectedIndex != 0)
                    fargs.FuncArgs["person"] = _ctrlVA.comboBoxHealthCarePerson.SelectedItem;

                if (_ctrlVA.comboBoxLocalArea.SelectedIndex != 0)
                {
                    LocalAreaObject selectedLocalAreaObject = (LocalAreaObject)_ctrlVA.comboBoxLocalArea.SelectedItem;
                    fargs.FuncArgs["localarea"] = selectedLocalAreaObject;

                    if (districtObject != null)
                    {
                        // Example: a default chair in local area A while local area B is selected
                        // clears districtObject, so only local area B is sent.
                        if (!(selectedLocalAreaObject.Chairs(DataManagerFactory.districtDataManager).Contains(districtObject)))
                        {
                            districtObject = null;
                        }
                    }
                }
                if (districtObject != null)
                {
                    fargs.FuncArgs["district"] = districtObject;
                }
            }
            else if (_ctrlVAChild != null)
            {
                if (localarea != null)
                    fargs.FuncArgs["localarea"] = localarea;
                if (district != null)
                    fargs.FuncArgs["district"] = district;
            }

            //send the patient to be by activity
            if (entityObject != null)
                fargs.FuncArgs["entityObject"] = entityObject;

            fargs.title = "Ny aktivitet";
            OnFunctionLaunchRequest(this, fargs);
        }

        /// <summary>
        /// In Relation mode this goes through openActivity, which sends one F9100 request per
        /// selected activity. In Normal mode the selected activities go to
        /// ActivityHelper.OpenEntities.
        /// </summary>
        protected void editActivityOrOpenRelation(object sender, EventArgs e)
        {
            // The action itself covers the whole selection, so it runs only once when at least
            // one activity is selected.
            foreach (ActivityObject activityObject in CLV.SelectedObjects)
            {
                switch (mode)
                {
                    case modes.Relation:
                        openActivity(this, new EventArgs());
                        break;
                    case modes.Normal:
                        ActivityHelper.OpenEntities(this, _ctrlVA.CLV.SelectedObjectsOfType<ActivityObject>());
                        break;
                }
                break;
            }
        }

        private void removeActivity(object sender, EventArgs e)
        {
            // Asks for confirmation with No as the default button. On Yes, each selected activity
            // is removed through its own Remove call. The status texts are shown only in Normal
            // mode.
            if (CLV.SelectedItems.Count > 0)
            {
                string txt;
                if (CLV.SelectedItems.Count == 1)
                    txt = "Er du sikker på at du vil slette " + CLV.SelectedItems.Count.ToString() + " aktivitet?";
                else 
                    txt = "Er du sikker på at du vil slette " + CLV.SelectedItems.Count.ToString() + " aktiviteter?";

                if (MessageBox.Show(this.MainControl, txt, "Slet", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) == DialogResult.Yes)
                {
                    log.Debug("deleting activivties...");
                    if(mode == modes.Normal)
                        TMCStatusMessageHandler.Info("Sletter...", true);

                    foreach (ActivityObject activityObject in CLV.SelectedObjects)
                    {
                        DataManagerFactory.activityDataManager.Remove(activityObject);
                    }

                    log.Debug("done deleting activities");
                    if (mode == modes.Normal)
                        TMCStatusMessageHandler.Info("Sletning færdig", true);
                }
            }
        }

        private void printActivity(object sender, EventArgs e)
        {
            // Collects the selection into an array for PrintHelper. The Popup handler enables this
            // entry only when at least one row is selected.
            List<ActivityObject> activityObjects = new List<ActivityObject>();
            foreach (ActivityObject activityObject in CLV.SelectedObjects)
            {
                activityObjects.Add(activityObject);
            }
            PrintHelper.PrintActivities(activityObjects.ToArray());
        }

        #region Dispose
        /// <summary>
        /// Removing new delegate instances detaches the earlier handlers, because delegates compare
        /// equal by target and method. Only the control that was created is touched before
        /// base.Dispose runs.
        /// </summary>
        public override void Dispose()
        {
            log.Debug("viewactivities dispose begin...");

            if (_ctrlVA != null)
            {
                _ctrlVA.Create -= new EventHandler(createActivity);
                _ctrlVA.Remove -= new EventHandler(removeActivity);
                _ctrlVA.RequestRefresh -= new EventHandler(refreshData);

                _ctrlVA.Edit -= new EventHandler(editActivityOrOpenRelation);
                _ctrlVA.OpenActivity -= new EventHandler(openActivity);

                _ctrlVA.Dispose();

            }
            if (_ctrlVAChild != null)
            {
                _ctrlVAChild.Create -= new EventHandler(createActivity);
                _ctrlVAChild.Remove -= new EventHandler(removeActivity);
                _ctrlVAChild.RequestRefresh -= new EventHandler(refreshData);

                _ctrlVAChild.Edit -= new EventHandler(editActivityOrOpenRelation);
                _ctrlVAChild.OpenActivity -= new EventHandler(openActivity);

                _ctrlVAChild.Dispose();
            }
            base.Dispose();
        }

        #endregion

        /// <summary>
        /// Rebuilds the person combo box for the newly selected local area. startFunction attaches
        /// this handler only in Normal mode.
        /// </summary>
        private void comboBoxLocalArea_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.updatePersonList();
        }
        /// <summary>
        /// Runs each time the menu opens. All selection-dependent entries are disabled, then
        /// enabled again when at least one row is selected; Create is never touched and stays
        /// enabled. In Normal mode, Open is enabled only if some selected activity has an EntityId;
        /// in Relation mode it is enabled for any selection.
        /// </summary>
        private void ContextMenu_Popup(object sender, System.EventArgs e)
        {
            menuItemOpenActivity.Enabled = false;
            menuItemOpen.Enabled = false;
            menuItemDelete.Enabled = false;
            menuItemPrintActivity.Enabled = false;
            menuItemPrintList.Enabled = false;
            menuItemCreateContinuationNote.Enabled = false;
            menuItemChangeActivityStatus.Enabled = false;
            menuItemSendNotifications.Enabled = false;

            if (CLV.SelectedItems.Count > 0)
            {
                menuItemPrintActivity.Enabled = true;
                menuItemPrintList.Enabled = true;
                menuItemDelete.Enabled = true;
                menuItemOpenActivity.Enabled = true;
                menuItemCreateContinuationNote.Enabled = true;
                menuItemChangeActivityStatus.Enabled = true;
                menuItemSendNotifications.Enabled = true;

                switch (mode)
                {
                    case modes.Relation:
                        menuItemOpen.Enabled = true;
                        break;
                    case modes.Normal:
                        foreach (ActivityObject ao in CLV.SelectedObjects)
                        {
                            if (ao.EntityId.HasValue == true)
                            {
                                menuItemOpen.Enabled = true;
                                break;
                            }
                        }
                        break;
                }
            }
        }

        /// <summary>
        /// Sends one F9100 launch request per selected activity, each carrying that ActivityObject,
        /// so five selected rows produce five requests.
        /// </summary>
        private void openActivity(object sender, EventArgs e)
        {
            foreach (ActivityObject activityObject in CLV.SelectedObjects)
            {
                LaunchFunctionEventAgrs fargs = new LaunchFunctionEventAgrs("F9100");
                fargs.FuncArgs["activityObject"] = activityObject;
                OnFunctionLaunchRequest(this, fargs);
            }
        }
    }
}
