/*
 * Keeps the user's Outlook calendar and their server activities in step, in both directions,
 * through ActivityDataManager. OpenOutlookConnection logs on to MAPI and builds a date-restricted,
 * start-sorted view of the default calendar. SyncOutlookAppointments walks that view: it creates
 * server activities for untagged items, merges tagged pairs and records matched ids in
 * cachedAppointments. SyncObdeRaAppointments then walks the server list: it adds in-range server
 * activities missing from Outlook and removes Outlook-origin activities that are no longer in
 * Outlook. Four Outlook user properties link each pair: the server id, the origin type ("Outlook"
 * or "ObdeRa") and both sides' change times from the last sync. Progress is raised through
 * oApptChanged as a percentage of Total.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Diagnostics;
using System.Reflection;

using Microsoft.Office.Interop;
using Microsoft.Office.Interop.Outlook;
using Outlook = Microsoft.Office.Interop.Outlook;

using PrireRel.Data;
using PrireRel.Data.Filters;
using static PrireRel.Framework.Statics;
using PrireRel.Interfaces;
using PrireRel.ObdeRa.Config.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Activity.DL;


namespace PrireRel.ObdeRa.Activity.DL.OutlookSync
{
    public partial class OutlookSync
    {
        #region Private Variables

        /// <summary>
        /// Logger for this class. Most steps below write their decisions at Debug level, so
        /// enabling Debug for this logger traces a sync pass item by item.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Server access for activities: GetDataList fills the server list, GetObjectByID looks up
        /// single ids, and Create, Update and Remove change the server side.
        /// </summary>
        private ActivityDataManager adm;
        /// <summary>
        /// Sync settings read in the constructor. The date range, private handling, subject
        /// contents and the defaults for new server activities all come from here.
        /// </summary>
        private OutlookConfig outlookConfig;
        /// <summary>
        /// Lazily loaded server activities for the current user and sync range.
        /// GetActivitiesFromSundServer fills it, and OpenOutlookConnection clears it so each
        /// connection reloads it.
        /// </summary>
        private PrireRel.Data.DataList _appointmentsFromSundServer = null;
        /// <summary>
        /// Cached fallback district for new server activities. It stays null until DistrictId first
        /// reads it, and OpenOutlookConnection clears it again.
        /// </summary>
        private int? _districtId = null;
        /// <summary>
        /// Calendar items inside the sync date range, sorted by start. Both the bulk loop and
        /// CountOutlookAppointments enumerate this collection.
        /// </summary>
        private Items oRestrictedItems;
        /// <summary>
        /// MAPI namespace from the logon in OpenOutlookConnection. CloseOutlookConnection logs off
        /// through it.
        /// </summary>
        private NameSpace oNS;
        /// <summary>
        /// Outlook items marked for deletion during SyncOutlookAppointments. They are deleted only
        /// after the loop over oRestrictedItems ends, and then the list is cleared.
        /// </summary>
        private List<_AppointmentItem> ALToDelete = new List<_AppointmentItem>();
        /// <summary>
        /// Server booking ids already matched to an Outlook item in this pass, each mapped to its
        /// type ("Outlook" or "ObdeRa"). A second Outlook item carrying an id found here is handled
        /// as a copy. SyncObdeRaAppointments skips every activity whose id is here. Dictionary.Add
        /// throws on a duplicate key, so an id must be checked before it is added.
        /// </summary>
        private Dictionary<int, string> cachedAppointments = new Dictionary<int, string>();
        /// <summary>
        /// Outlook instance used to reach the namespace and, in SaveObdeRaAppInOutlook, to create
        /// new appointment items.
        /// </summary>
        private Outlook.Application outlookApplication;
        /// <summary>
        /// Progress denominator: Outlook appointment items plus server activities. It is computed
        /// while null and then decremented for items found in both places.
        /// </summary>
        private int? Total;
        /// <summary>
        /// Progress numerator. OpenOutlookConnection resets it. It goes up once per appointment
        /// item in the first pass and once per server activity in the second.
        /// </summary>
        private int ItemsProcessed = 0;

        private bool LiveSync;

        #endregion Private Variables


        #region Public Variables

        /// <summary>
        /// Set to the current time when SyncOutlookAppointments starts.
        /// </summary>
        public DateTime SyncStartDateTime;
        /// <summary>
        /// If this is true when OpenOutlookConnection runs, the Outlook item events are attached.
        /// ObdeRaCopy also reads it to decide whether to cache the copied id.
        /// </summary>
        public bool LiveSyncRunning;
        public bool BulkSyncRunning;
        /// <summary>
        /// CloseOutlookConnection acts only while this is true. It is a public field, so the caller
        /// supplies its value.
        /// </summary>
        public bool OpenConnectionSuccess;


        #endregion Public Variables


        #region Const's

        /// <summary>
        /// Names of the four Outlook user properties that link an item to a server activity:
        /// booking id and origin type as text, plus server and Outlook change times from the last
        /// sync as date-times.
        /// </summary>
        const string _TMCAppointmentIdName = "TMCAppointmentId";
        const string _TMCAppointmentTypeName = "TMCAppointmentType";
        const string _TMCAppointmentObdeRaLMName = "TMCAppointmentObdeRaLM";
        const string _TMCAppointmentOutlookLMName = "TMCAppointmentOutlookLM";
        /// <summary>
        /// Prefix of each generated subject. GetSubject returns it alone when the activity has no
        /// linked entity.
        /// </summary>
        const string _TMCAppointmentSubjectStart = "TM Sund aftale";

        const bool _DeleteOutlookAppointments = false;

        /// <summary>
        /// Only server activities with 200 &lt;= StatusId &lt; 600 are shown in Outlook. This
        /// half-open range is tested the same way in CompareAppointments, SyncObdeRaAppointments
        /// and SaveObdeRaAppInOutlook.
        /// </summary>
        const int _SyncObdeRaAppMax = 600;
        const int _SyncObdeRaAppMin = 200;

        #endregion Const's






        #region Constructors

        /// <summary>
        /// Loads OutlookConfig and logs the two options that decide whether secret phone numbers
        /// and protected addresses may appear in generated subjects.
        /// </summary>
        public OutlookSync(ActivityDataManager activityDataManager)
        {

            this.adm = activityDataManager;

            outlookConfig = (OutlookConfig)ConfigFactory.configuration(OutlookConfig.ConfigID);
            
            log.Debug("outlook config - pShowSecretPhoneNr :" + outlookConfig.pShowSecretPhoneNr.ToString());
            log.Debug("outlook config - pShowSecretAddress :" + outlookConfig.pShowSecretAddress.ToString());

            LiveSync = ((OutlookConfig)ConfigFactory.configuration(OutlookConfig.ConfigID)).pAutoStartLiveSync;
        }

        #endregion Constructors


        #region events
        /// <summary>
        /// Bulk progress event. Its arguments carry a percentage and the running ItemsProcessed
        /// count.
        /// </summary>
        public virtual event OutlookBulkSyncEventHandler oApptChanged;

        public virtual event OutlookLiveSyncEventHandler AppAdded;

        public virtual event OutlookLiveSyncEventHandler AppChanged;

        public virtual event OutlookLiveSyncEventHandler AppRemoved;

        /// <summary>
        /// Raises oApptChanged only when a handler is attached, so a sync without listeners does
        /// not throw here.
        /// </summary>
        protected virtual void OnProgressChanged(OutlookBulkSyncEventArgs e)
        {
            if (oApptChanged != null)
                oApptChanged(this, e);
        }

        protected virtual void OnAppAdded(OutlookLiveSyncEventArgs e)
        {
            if (AppAdded != null)
                AppAdded(this, e);
        }

        protected virtual void OnAppChanged(OutlookLiveSyncEventArgs e)
        {
            if (AppChanged != null)
                AppChanged(this, e);
        }

        protected virtual void OnAppRemoved(OutlookLiveSyncEventArgs e)
        {
            if (AppRemoved != null)
                AppRemoved(this, e);
        }

        #endregion events


        #region MainMethods


        /// <summary>
        /// Must run before either sync pass. It resets the per-connection caches and
        /// ItemsProcessed, logs on, and builds oRestrictedItems, which both passes and the item
        /// count read.
        /// </summary>
        public void OpenOutlookConnection()
        {
            // Clearing these makes the server list and fallback district load again on next use.
            // Total is not cleared here, so CalculateTotalItemsToSync keeps an earlier value if
            // one is set.
            _appointmentsFromSundServer = null;
            _districtId = null;
            ItemsProcessed = 0;

            outlookApplication = new Outlook.Application();

            oNS = outlookApplication.GetNamespace("mapi");

            // The configured profile is used only when one is set and the configured user name
            // matches the signed-in user, ignoring case. Otherwise Logon is called with the fixed
            // text shown as profile name.
            if (outlookConfig.pOutlookProfile != "" && string.Equals(outlookConfig.pUsername, TMCUser.UserName, StringComparison.CurrentCultureIgnoreCase))
            {
                oNS.Logon(outlookConfig.pOutlookProfile, Missing.Value, true, true);
            }
            else
            {
                oNS.Logon("Profil navn mangler under instillinger!!", Missing.Value, true, true);
            }

            // Only the default calendar folder takes part in the sync.
            MAPIFolder oFolder = oNS.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderCalendar);
            Items oItems = oFolder.Items;

            // Set criteria
            string sCriteria = "[Start] >= '" + GetSyncStartTime().ToString("dd/MM/yyyy") + " 00:00 AM' and [Start] <= '" + CalculateSyncEndDate().ToString("dd/MM/yyyy") + " 11:59 PM'";

            // The filter keeps items whose Start falls on a day from the start day through the end
            // day. In the custom format, '/' is replaced by the current culture's date separator.
            log.Debug("sCriteria: " + sCriteria);
            // Restrict returns a new filtered collection. The sort is ascending because the second
            // argument of Sort, Descending, is false.
            oRestrictedItems = oItems.Restrict(sCriteria);
            oRestrictedItems.Sort("[Start]", false);
            // Recurrences are included on the filtered collection. SyncOutlookAppointments still
            // checks each item's Start with IsAppointmentWithinDateRange and skips those outside
            // the range.
            oRestrictedItems.IncludeRecurrences = true;


            if (LiveSyncRunning)
            {
                // The handlers are attached only when live sync was already flagged as running
                // before the connection opened.
                EnableOutlookEventHandlers();
            }
        }

        /// <summary>
        /// Logs off and drops the Outlook references. Nothing happens unless OpenConnectionSuccess
        /// is true.
        /// </summary>
        public void CloseOutlookConnection()
        {   
            if(OpenConnectionSuccess)
            {
                oNS.Logoff();
                oNS = null;
                oRestrictedItems = null;
                outlookApplication = null;
            }
           
        }


        /// <summary>
        /// First of the two passes; it must run before SyncObdeRaAppointments on the same instance.
        /// It fills cachedAppointments, and the second pass uses it to decide what is already in
        /// Outlook.
        /// </summary>
        public void SyncOutlookAppointments()
        {

            SyncStartDateTime = DateTime.Now;

            // When Total is still null, this also loads the server list, so the activities created
            // later in this loop are not in that list.
            Total = CalculateTotalItemsToSync();

            // Reports 0 percent before any item is examined.
            OnProgressChanged(new OutlookBulkSyncEventArgs(0, 0));


            //This one is for preventing recreation of the same appointment even though a copy for one reason or 
            //another exists in our collection (ActLib.pTab), not having outlook properties.
            cachedAppointments.Clear();


            // Counters for the summary logged after the loop. They do not affect what is synced.
            int appointmentsInOutlook = 0;
            int outlookPrivateFoundCount = 0;
            int outlookHolidayNoteFoundCount = 0;

            int processedCount = 0;

            int notAnAppointmentCount = 0;
            int outlookSkippedRepeatedMeetingsCount = 0;

            // An element may be any kind of Outlook item. Only appointment items are synced and
            // counted toward progress.
            foreach (object item in oRestrictedItems)
            {

                appointmentsInOutlook = appointmentsInOutlook + 1;

                var oAppt = item as _AppointmentItem;


                if (oAppt != null)
                {

                    // The filters are tested in order, so an item out of range is never tested for
                    // privacy or holiday, and each skipped item lands in exactly one counter.
                    if(!IsAppointmentWithinDateRange(oAppt))
                    {
                        log.DebugFormat(
                            "Skipping appointment because starttime is outside sync range. Starttime : {0}. Endtime : {1}. Subject : {2}"
                            ,oAppt.Start.ToString("yyyy-MM-dd HH:mm:ss"), oAppt.End.ToString("yyyy-MM-dd HH:mm:ss"), oAppt.Subject);

                        outlookSkippedRepeatedMeetingsCount = outlookSkippedRepeatedMeetingsCount + 1;
                    }
                    else if (IsAppointmentPrivate(oAppt))
                    {
                        log.DebugFormat("Skipping appointment because private. Starttime : {0}. Endtime : {1}. Subject : {2}"
                            , oAppt.Start.ToString("yyyy-MM-dd HH:mm:ss"), oAppt.End.ToString("yyyy-MM-dd HH:mm:ss"), oAppt.Subject);

                        outlookPrivateFoundCount = outlookPrivateFoundCount + 1;
                    }
                    else if (IsAppointmentHolidayOrNote(oAppt))
                    {
                        log.DebugFormat("Skipping appointment because holiday/note. Starttime : {0}. Endtime : {1}. Subject : {2}"
                            , oAppt.Start.ToString("yyyy-MM-dd HH:mm:ss"), oAppt.End.ToString("yyyy-MM-dd HH:mm:ss"), oAppt.Subject);

                        outlookHolidayNoteFoundCount = outlookHolidayNoteFoundCount + 1;
                    }
                    else
                    {
                        processedCount = processedCount + 1;

                        // Find returns null when the property is absent. The null-conditional
                        // chain turns that into a null string, which the test below treats as an
                        // untagged item.
                        string TMCAppointmentId = oAppt.UserProperties.Find(_TMCAppointmentIdName, OlUserPropertyType.olText)?.Value?.ToString();
                        string TMCAppointmentType = oAppt.UserProperties.Find(_TMCAppointmentTypeName, OlUserPropertyType.olText)?.Value?.ToString();

                        log.DebugFormat("Processing appointment. Starttime : {0}. Endtime : {1}. Subject : {2}. UserProperties found : {3}"
                                , oAppt.Start.ToString("yyyy-MM-dd HH:mm:ss"), oAppt.End.ToString("yyyy-MM-dd HH:mm:ss"), oAppt.Subject
                                , "TMCAppointmentId: " + TMCAppointmentId + ", TMCAppointmentType: " + TMCAppointmentType);


                        // There are three outcomes. An untagged item becomes a new server
                        // activity. The first item carrying an id is merged with its activity. A
                        // later item whose id is already cached is a copy. int.Parse throws on a
                        // non-numeric id, and nothing here catches it.
                        if (string.IsNullOrEmpty(TMCAppointmentId) || string.IsNullOrEmpty(TMCAppointmentType))
                        {
                            AddOutlookAppointmentToCareServerAndUpdateItsProperties(oAppt);
                        }
                        else if (!cachedAppointments.ContainsKey(int.Parse(TMCAppointmentId)))
                        {
                            // A matched pair is one activity already counted among the server
                            // activities, so Total shrinks by one. Example: 120 Outlook items plus
                            // 80 activities give 200, and after 10 matched items Total is 190.
                            Total = Total - 1;
                            CompareAppointments(oAppt);
                        }
                        else
                        {
                            ThisAppIsACopy(oAppt, TMCAppointmentType);
                        }
                    }

                    ItemsProcessed++;
                    // Progress is raised every fifth appointment item. Example: Total 200 and
                    // ItemsProcessed 50 report 25 percent. If Total has fallen to 0, the float
                    // division gives infinity or NaN and Convert.ToInt32 throws; the catch logs a
                    // warning and the loop goes on.
                    if (ItemsProcessed % 5 == 0)
                    {
                        try
                        {
                            OnProgressChanged(new OutlookBulkSyncEventArgs(Convert.ToInt32((ItemsProcessed / (float)Total) * (float)100), ItemsProcessed));
                        }
                        catch (System.Exception ex)
                        {
                            log.Warn("Cast error in ProgressChanged...", ex);
                        }
                    }
                }
                else // This is a folder (probably) or something else, so ignore it.
                {
                    notAnAppointmentCount = notAnAppointmentCount + 1;
                }

            }

            log.DebugFormat("Done looping through {0} appointment(s).", appointmentsInOutlook);
            log.Debug("Amount of skipped, not appointments (Don't sync). : " + notAnAppointmentCount);
            log.Debug("Amount of skipped, Private Outlook appt. found (Don't sync). : " + outlookPrivateFoundCount);
            log.Debug("Amount of skipped, Outlook holiday/note found (Don't sync). : " + outlookHolidayNoteFoundCount);
            log.Debug("Amount of skipped, skipped repeated appointment outside sync range (Don't sync). : " + outlookSkippedRepeatedMeetingsCount);
            log.Debug("Amount of actual processed appointments : " + processedCount);


            //Delete forbidden appointmets ~ these are appointments we did not want to sync. or see in Outlook...
            foreach (_AppointmentItem oAppt in ALToDelete)
            {
                try
                {
                    // Failures are logged per item, so one failed delete does not stop the rest.
                    // The list is cleared afterwards, so the next pass starts empty.
                    oAppt.Delete();
                }
                catch (System.Exception ex) { log.Warn("Appointment was deleted by the Exchange Server! " + "\n" + ex.Message, ex); }
            }
            ALToDelete.Clear();
        }

        /// <summary>
        /// Enumerates the whole collection once and counts appointment items only, the same test
        /// the sync loop uses. A null collection gives 0. On an exception the error is logged and
        /// the count reached so far is returned.
        /// </summary>
        private int CountOutlookAppointments(Microsoft.Office.Interop.Outlook.Items oRestrictedItems)
        {
            log.Debug("CountOutlookAppointments");

            DateTime startTime = DateTime.Now;

            int count = 0;

            try
            {
                if (oRestrictedItems != null)
                {
                    foreach (object item in oRestrictedItems)
                    {
                        if (item is _AppointmentItem)
                            count++;
                    }
                }

            }
            catch (System.Exception ex)
            {
                log.Error("Unknown outlook error when counting appointments in collection. Returning 0.", ex);
            }

            TimeSpan runningTime = DateTime.Now.Subtract(startTime);

            log.DebugFormat("Spend {0} seconds counting {1} outlook appointment(s).", runningTime.TotalSeconds, count);

            return count;
        }

        /// <summary>
        /// Widens the range to whole days: the start moves to 00:00:00 of its day and the end to
        /// 23:59:59 of its day. Example: a start at 14:20 becomes 00:00, so an item at 09:00 that
        /// day is inside. Only the item's Start is tested, so an item that ends after the range is
        /// still synced.
        /// </summary>
        private bool IsAppointmentWithinDateRange(_AppointmentItem outlookAppointment)
        {
            var startTime = GetSyncStartTime();
            var syncStartDate = new DateTime(startTime.Year, startTime.Month, startTime.Day, 0, 0, 0);

            var endTime = CalculateSyncEndDate();
            var syncEndDate = new DateTime(endTime.Year, endTime.Month, endTime.Day, 23, 59, 59);
            
            return outlookAppointment.Start >= syncStartDate && outlookAppointment.Start <= syncEndDate;
        }

        /// <summary>
        /// Private items are skipped only when pLeavePrivateAppAlone is set. Sensitivity is
        /// compared by its enum name, so only olPrivate matches.
        /// </summary>
        private bool IsAppointmentPrivate(_AppointmentItem outlookAppointment)
        {
            if (outlookConfig.pLeavePrivateAppAlone)
            {
                return outlookAppointment.Sensitivity.ToString() == "olPrivate";
            }
            return false;
        }

        /// <summary>
        /// Skips items that mark whole days rather than timed bookings.
        /// </summary>
        private bool IsAppointmentHolidayOrNote(_AppointmentItem outlookAppointment)
        {
            // This means that this appointment is a holiday or notice
            if (outlookAppointment.AllDayEvent)
            {
                return true;
            }

            // Midnatsbegivenheder som varer hele det antal dage som aftalen ud ad..
            if (outlookAppointment.Start.Hour == 0 && outlookAppointment.Start.Minute == 0 && outlookAppointment.Start.Second == 0 &&
                (outlookAppointment.End.Subtract(outlookAppointment.Start).TotalHours % 24) == 0)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// Creates a server activity for an untagged Outlook item, tags the item with the new id,
        /// type "Outlook" and both change times, saves it and caches the id. If creation fails it
        /// returns null and leaves the item untagged, so the next pass tries again.
        /// </summary>
        private string AddOutlookAppointmentToCareServerAndUpdateItsProperties(_AppointmentItem outlookAppointment)
        {
            log.Debug("AddOutlookAppointmentToCareServerAndUpdateItsProperties");

            int? TMCarlendarId = SaveAppFromOutlookToObdeRa(outlookAppointment);
            string TMCAppointmentType = "Outlook";

            if (!TMCarlendarId.HasValue)
            {
                log.Debug("Unable to save outlook booking into PrireRel Server");
                return null;
            } 

            // The server change time comes from the loaded list if the id is there, otherwise from
            // a server lookup. A missing time is stored as DateTime.MinValue.
            DateTime TMCAppointmentObdeRaLM = ResolveActivity(TMCarlendarId.Value).LastModifiedDateTime ?? DateTime.MinValue;
            DateTime TMCAppointmentOutlookLM = DateTime.Now;
            outlookAppointment = AddTMCPropertiesToApp(TMCarlendarId.ToString(), 
                                                        TMCAppointmentType, 
                                                        TMCAppointmentObdeRaLM, 
                                                        TMCAppointmentOutlookLM, 
                                                        outlookAppointment);

            log.Debug("Properties: " + TMCarlendarId + " " + TMCAppointmentType + " " + TMCAppointmentObdeRaLM.ToString("dd-MM-yyyy HH:mm:ss") +
                                    " " + TMCAppointmentOutlookLM.ToString("dd-MM-yyyy HH:mm:ss"));

            // After the first save, SaveAppointment replaces the OutlookLM value written above
            // with the item's own LastModificationTime.
            SaveAppointment(outlookAppointment);


            // Caching the id lets a later item in this pass that carries the same id be handled as
            // a copy.
            cachedAppointments.Add(TMCarlendarId.Value, TMCAppointmentType);
            log.DebugFormat("cachedAppointments.Add({0}, {1});", TMCarlendarId, TMCAppointmentType);

            return TMCarlendarId.ToString();

        }

        /// <summary>
        /// Uses the loaded server list, keyed by the id as a string, and asks the server only for
        /// ids outside it, such as activities created during this pass.
        /// </summary>
        private ActivityObject ResolveActivity(int activityId)
        {
            log.Debug("ResolveActivity");

            if (GetActivitiesFromSundServer.ContainsDataObjectWithKey(activityId.ToString()))
            {
                log.DebugFormat("Activity {0} found in local list. No server lookup needed.", activityId);
                return (ActivityObject)GetActivitiesFromSundServer.GetDataObjectByKey(activityId.ToString());
            }
            else
            {
                log.DebugFormat("Activity {0} not found in local list. Performing server lookup.", activityId);
                return (ActivityObject)adm.GetObjectByID(activityId.ToString());
            }
        }

        private void ThisAppIsACopy(_AppointmentItem outlookAppointment, string TMCAppointmentType)
        {
            log.Debug("ThisAppointmentIsACopy");

                // A copy of an "Outlook" item gets its own new server activity, and its properties
                // are overwritten with the new id. A copy of a "ObdeRa" item gets a duplicated
                // server activity.
                if (TMCAppointmentType == "Outlook")
                {
                    AddOutlookAppointmentToCareServerAndUpdateItsProperties(outlookAppointment);
                }
                else if (TMCAppointmentType == "ObdeRa")
                {
                    ObdeRaCopy(outlookAppointment);
                }
                else
                {
                    // Any other type is only logged. The item is neither changed nor cached.
                    log.Debug("This type of appointment is NOT supported: " + TMCAppointmentType);
                }
        }

        /// <summary>
        /// Two-way merge for one synced pair. The stored ObdeRaLM and OutlookLM are the change
        /// times written at the last sync. Each difference shows how far that side has moved since
        /// then. Example: the server moved 30 s and Outlook moved 0.4 s, so the server side wins.
        /// Moves under one second on both sides count as no change. That margin covers the gap
        /// between the two saves in SaveAppointment.
        /// </summary>
        private void CompareAppointments(_AppointmentItem outlookAppointment)
        {

            log.Debug("CompareAppointments");



            // Change threshold in seconds, applied to both sides.
            int timeFrameSec = 1;


            // Values are read without null checks. The caller reaches this method only after
            // finding both id and type non-empty.
            string TMCAppointmentId = outlookAppointment.UserProperties.Find(_TMCAppointmentIdName, OlUserPropertyType.olText).Value.ToString();
            string TMCAppointmentType = outlookAppointment.UserProperties.Find(_TMCAppointmentTypeName, OlUserPropertyType.olText).Value.ToString();

            var activityObject = ResolveActivity(int.Parse(TMCAppointmentId));

            if (activityObject != null)
            {
                log.DebugFormat("Outlook appointment found in ObdeRa. Id={0}.", TMCAppointmentId);

                // Both stored change times must be present as date-time properties. They are the
                // baseline that the current change times are measured against.
                DateTime TMCAppointmentObdeRaLM = (DateTime)outlookAppointment.UserProperties.Find(_TMCAppointmentObdeRaLMName, OlUserPropertyType.olDateTime).Value; 
                DateTime TMCAppointmentOutlookLM = (DateTime)outlookAppointment.UserProperties.Find(_TMCAppointmentOutlookLMName, OlUserPropertyType.olDateTime).Value;


                log.DebugFormat("tmcAppointmentType:{0}", TMCAppointmentType);
                // A mismatch between the activity's IsOutLook flag and the stored type is only
                // logged. The stored type still decides which branch runs below.
                if (activityObject.IsOutLook && TMCAppointmentType != "Outlook")
                {
                    log.Debug("Activity type is and TMCAppointmentType are NOT equal!!!");
                }
                else if (!activityObject.IsOutLook && TMCAppointmentType != "ObdeRa")
                {
                    log.Debug("Activity and TMCAppointmentType are NOT equal!!!");
                }

                // LastModifiedDateTime is nullable, and the cast throws InvalidOperationException
                // if the server has no change time. Example: stored ObdeRaLM 10:00:00 and server
                // time 10:00:30 give 30 seconds.
                TimeSpan DiffObdeRa = (DateTime)activityObject.LastModifiedDateTime - TMCAppointmentObdeRaLM;
                TimeSpan DiffOutlook = outlookAppointment.LastModificationTime - TMCAppointmentOutlookLM;
                double ObdeRaLastModifiedCalc = DiffObdeRa.TotalSeconds;
                double OutlookLastModifiedCalc = DiffOutlook.TotalSeconds;

                bool ObdeRaLastModifiedCalcBool = ObdeRaLastModifiedCalc >= timeFrameSec;
                bool OutlookLastModifiedCalcBool = OutlookLastModifiedCalc >= timeFrameSec;

                // Times are compared exactly, so any difference in start or end, even of a second,
                // counts as a date change.
                bool DateCalc = activityObject.StartTime != outlookAppointment.Start || activityObject.EndTime != outlookAppointment.End;


                if (TMCAppointmentType == "Outlook")
                {
                    string activityObjectSubject = activityObject.Notes;

                    // The subject differs only if at least one side is non-empty and the two
                    // strings differ. Null or empty on both sides counts as equal, so no update
                    // runs.
                    bool updateSubject = (!string.IsNullOrEmpty(activityObjectSubject) || !string.IsNullOrEmpty(outlookAppointment.Subject)) &&
                                            activityObjectSubject != outlookAppointment.Subject;

                    // At least one side has moved by a second or more since the last sync.
                    if (ObdeRaLastModifiedCalcBool || OutlookLastModifiedCalcBool)
                    {
                        // For an "Outlook" pair a tie goes to Outlook. Example: both sides moved 5
                        // s, so Outlook's times and subject are written to the server. Nothing is
                        // written when neither the times nor the subject differ.
                        if (OutlookLastModifiedCalc >= ObdeRaLastModifiedCalc)
                        {
                            if (DateCalc || updateSubject)
                            {
                                UpdateObdeRaAppointment(outlookAppointment, activityObject);
                            }
                        }
                        else if (OutlookLastModifiedCalc <= ObdeRaLastModifiedCalc)
                        {
                            if (DateCalc || updateSubject)
                            {
                                UpdateOutlookAppointment(outlookAppointment, activityObject);
                            }
                        }
                    }
                    else
                    {
                        // Neither side moved a full second but the data differ, so the Outlook
                        // values are written to the server.
                        if (DateCalc || updateSubject)
                        {
                            if (log.IsWarnEnabled) log.Warn("The DateTime field 'Modified' is stuck");
                            UpdateObdeRaAppointment(outlookAppointment, activityObject);
                            if (log.IsWarnEnabled) log.Warn("Outlook appointment found: Updating - StarTime, EndTime and Subject in ObdeRa");
                        }
                    }
                }
                else if (TMCAppointmentType == "ObdeRa")
                {
                    // For a "ObdeRa" pair the subject is generated from server data. A change to
                    // the linked client therefore shows up here, even when the activity itself has
                    // not changed.
                    string activityObjectSubject = GetSubject(activityObject);
                    //maybe the notes of the child have changed.............
                    bool updateSubject = (!string.IsNullOrEmpty(activityObjectSubject) || !string.IsNullOrEmpty(outlookAppointment.Subject)) &&
                                            activityObjectSubject != outlookAppointment.Subject;



                    if (ObdeRaLastModifiedCalcBool || OutlookLastModifiedCalcBool)
                    {
                        // On a tie a "ObdeRa" pair takes the server side.
                        if (ObdeRaLastModifiedCalc >= OutlookLastModifiedCalc)
                        {
                            if (DateCalc || updateSubject)
                            {
                                UpdateOutlookAppointment(outlookAppointment, activityObject);
                            }
                        }
                        else if (ObdeRaLastModifiedCalc <= OutlookLastModifiedCalc)
                        {
                            if (DateCalc)
                            {
                                UpdateObdeRaAppointment(outlookAppointment, activityObject);
                            }

                            if (updateSubject)
                            {
                                UpdateOutlookAppointment(outlookAppointment, activityObject);
                            }
                        }
                    }
                    else
                    {
                        // With no measurable change, a subject difference is resolved from the
                        // server side. A date-only difference is sent from Outlook to the server.
                        if (DateCalc || updateSubject)
                        {
                            log.Debug("SaveObdeRaAppInOutlook");
                            log.Warn("The DateTime field 'Modified' is stuck");

                            if (updateSubject)
                            {
                                UpdateOutlookAppointment(outlookAppointment, activityObject);
                            }
                            else
                            {
                                UpdateObdeRaAppointment(outlookAppointment, activityObject);
                                if (log.IsWarnEnabled) log.Warn("ObdeRa appointment found: Updating - StarTime, EndTime and Subject in Outlook");
                            }
                        }
                    }


                }
                else
                {
                    log.Debug("TMCAppointmentType is NOT supported");
                }


                // The type is read again from the item, after any update above.
                if (outlookAppointment.UserProperties.Find(_TMCAppointmentTypeName, OlUserPropertyType.olText).Value.ToString() == "ObdeRa")
                {
                    // A "ObdeRa" item whose activity has left the synced status range is removed
                    // from Outlook after the loop. The server activity stays. The pair is still
                    // cached below, so the server pass does not show it in Outlook again.
                    if (activityObject.StatusId >= _SyncObdeRaAppMax || activityObject.StatusId < _SyncObdeRaAppMin)
                    {
                        ALToDelete.Add(outlookAppointment);
                    }
                }


                // The caller checked that this id was not cached, and nothing in this branch adds
                // it, so this Add does not meet a duplicate.
                cachedAppointments.Add(int.Parse(TMCAppointmentId), TMCAppointmentType);
                log.DebugFormat("cachedAppointments.Add({0}, {1});", TMCAppointmentId, TMCAppointmentType);
                
            }
            else
            {
                log.DebugFormat("Unable to locate outlook appointment in ObdeRa (TMCProperties found). Id={0}", TMCAppointmentId);

                string type = outlookAppointment.UserProperties.Find(_TMCAppointmentTypeName, OlUserPropertyType.olText).Value.ToString();

                log.DebugFormat("tmcAppointmentType:{0}", type);

                if (type == "ObdeRa")
                {
                    // As the appointment is missing now in the ObdeRa database, due to some outside third party entity has deleted it
                    // we will mark the appointment for deletion in Outlook.
                    // The actual delete is done after all appointments have been examined, outside of the loop.
                    // This is due to the fact, that when the appointment is deleted, "iterator", will return the 
                    // next appointment as iterator is pointing to the objectstore.
                    log.Debug("Delete the appointment in Outlook");
                    ALToDelete.Add(outlookAppointment);
                }
                else
                {
                    // The appointment is missing in ObdeRa, so it is created again there and its properties are updated.
                    log.Debug("Recover deleted Outlook appointment.");

                    // The recreated activity gets a new id, and the item's properties are
                    // overwritten with it. The old id is not cached.
                    AddOutlookAppointmentToCareServerAndUpdateItsProperties(outlookAppointment);
                }
            }
        }



        /// <summary>
        /// Builds a new server activity from an Outlook item's times and, depending on settings,
        /// its subject. It is owned by the signed-in user and marked IsOutLook, which
        /// SyncObdeRaAppointments uses to recognise Outlook-origin activities. Type and status come
        /// from the sync settings. Returns the BookingId, or null when Create returns null.
        /// </summary>
        private int? SaveAppFromOutlookToObdeRa(_AppointmentItem oAppt)
        {

            log.Debug("SaveAppFromOutlookToObdeRa");

            ActivityObject newAppointment = new ActivityObject();


            newAppointment.PrimarySpecialistId = int.Parse(TMCUser.UserId.ToString());

            newAppointment.ChairIds = new List<int>();

            // The configured sync district wins. Only when it is null does DistrictId supply the
            // general default, which throws if that is unset too.
            if (outlookConfig.pDefaultSyncDistrict is null)
            {
                newAppointment.ChairIds.Add(DistrictId);
            }
            else
            {
                newAppointment.ChairIds.Add((int)outlookConfig.pDefaultSyncDistrict);
            }
            
            newAppointment.TypeId = outlookConfig.pDefaultSyncType;
            newAppointment.StatusId = outlookConfig.pDefaultSyncStatus;
            newAppointment.ChildId = null;
            newAppointment.NrOfParticipants = 1;
            newAppointment.StartTime = oAppt.Start;
            newAppointment.EndTime = oAppt.End;
            // A private item never sends its subject to the server, whatever
            // pCopyAppSubjectToObdeRa says.
            if (oAppt.Sensitivity.ToString() == "olPrivate")
            {
                newAppointment.Notes = "";
            } else
            {
                newAppointment.Notes = outlookConfig.pCopyAppSubjectToObdeRa ? oAppt.Subject : "";
            }

            newAppointment.IsOutLook = true;


            ActivityObject savedAppointment = (ActivityObject)adm.Create(newAppointment);

            if (savedAppointment==null)
            {
                return null;
            }

            return savedAppointment.BookingId;
        }

        /// <summary>
        /// Reads the general default chair once per connection and caches it in _districtId. An
        /// unset default throws, so creating an Outlook-origin activity fails when neither district
        /// setting is configured.
        /// </summary>
        private int DistrictId
        {
            get
            {
                if (_districtId == null)
                {
                    log.Debug("outlooksync checks for district to use");

                    GeneralConfig generalConfig = (GeneralConfig)ConfigFactory.configuration(GeneralConfig.ConfigID);

                    if (generalConfig.DefaultChairId == null)
                    {
                        throw new System.Exception("Der er ikke valgt et default distrikt i klienten");
                    }
                    
                    _districtId = (int)generalConfig.DefaultChairId;
                }

                return (int)_districtId;
            }
        }

        /// <summary>
        /// Writes all four link properties on the item and returns the same item. It does not save.
        /// If the first attempt throws, each property is added again with display format 1 and then
        /// 0 before its value is set. If that also fails, it is logged and rethrown as an
        /// ApplicationException that wraps the cause.
        /// </summary>
        private _AppointmentItem AddTMCPropertiesToApp(string TMCAppointmentId, string TMCAppointmentType, 
                                                       DateTime TMCAppointmentObdeRaLM, DateTime TMCAppointmentOutlookLM, 
                                                       _AppointmentItem oAppt)
        {
            try
            {
                log.Debug("AddTMCPropertiesToApp - Try to insert value in TMCAppointmentIdName, TMCAppointmentType, TMCAppointmentObdeRaLMName & TMCAppointmentOutlookLMName");

                oAppt.UserProperties.Add(_TMCAppointmentIdName, OlUserPropertyType.olText, true, 0).Value = TMCAppointmentId;
                oAppt.UserProperties.Add(_TMCAppointmentTypeName, OlUserPropertyType.olText, true, 0).Value = TMCAppointmentType;

                oAppt.UserProperties.Add(_TMCAppointmentObdeRaLMName, OlUserPropertyType.olDateTime, true, 0).Value = TMCAppointmentObdeRaLM;
                oAppt.UserProperties.Add(_TMCAppointmentOutlookLMName, OlUserPropertyType.olDateTime, true, 0).Value = TMCAppointmentOutlookLM;

                return oAppt;
            }
            catch (System.Exception ex)
            {
                log.Warn("Could not insert value in TMCAppointmentIdName, TMCAppointmentType, TMCAppointmentObdeRaLMName & TMCAppointmentOutlookLMName. Now trying alternative.", ex);

                try
                {
                    log.Debug("AddTMCPropertiesToApp - Alternative inserting User-defined field TMCAppointmentId, TMCAppointmentTypeName, TMCAppointmentObdeRaLMName & TMCAppointmentOutlookLMName");
                    oAppt.UserProperties.Add(_TMCAppointmentIdName, OlUserPropertyType.olText, true, 1);
                    oAppt.UserProperties.Add(_TMCAppointmentIdName, OlUserPropertyType.olText, true, 0).Value = TMCAppointmentId;
                    oAppt.UserProperties.Add(_TMCAppointmentTypeName, OlUserPropertyType.olText, true, 1);
                    oAppt.UserProperties.Add(_TMCAppointmentTypeName, OlUserPropertyType.olText, true, 0).Value = TMCAppointmentType;
                    oAppt.UserProperties.Add(_TMCAppointmentObdeRaLMName, OlUserPropertyType.olDateTime, true, 1);
                    oAppt.UserProperties.Add(_TMCAppointmentObdeRaLMName, OlUserPropertyType.olDateTime, true, 0).Value = TMCAppointmentObdeRaLM;
                    oAppt.UserProperties.Add(_TMCAppointmentOutlookLMName, OlUserPropertyType.olDateTime, true, 1);
                    oAppt.UserProperties.Add(_TMCAppointmentOutlookLMName, OlUserPropertyType.olDateTime, true, 0).Value = TMCAppointmentOutlookLM;

                    return oAppt;
                }
                catch (System.Exception ex1)
                {
                    log.Error("TM UserProperties could not be written to the outlook profile.", ex1);
                    throw new System.ApplicationException("TM UserProperties kunne ikke tilføjes til din Outlook profil.", ex1);
                }
            }
        }


        /// <summary>
        /// Builds the Outlook subject for a server-origin item: the prefix, then a colon and the
        /// enabled parts among name, age, address, phone and notes, then a period. Example with
        /// only pShowName and pShowPhoneNr on: prefix, then ": N, Tlf. P." Without a linked entity
        /// only the prefix is returned; any failure while building returns null.
        /// </summary>
        public string GetSubject(ActivityObject act)
        {
            log.Debug("Generating outlook subject for activity with id=" + act.BookingId);

            StringBuilder sb = new StringBuilder();
            sb.Append(_TMCAppointmentSubjectStart);

            if (act.EntityId != null)
            {
                try
                {
                    string entityName = act.EntityName;
                    string entityAge = "";
                    string entityAddress = act.EntityAddress;
                    string entityPhone = act.EntityPhone;
                    string entityText = act.Notes;

                    bool isChildEntity = false;

                    // For a child, the called name in quotes goes between first and last name when
                    // one is set, and the age is computed from the Cpr value.
                    if (act.EntityType != null && act.EntityType == EntityType.Child)
                    {
                        isChildEntity = true;
                        ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(((int)act.EntityId).ToString());

                        log.DebugFormat("connected entityobject with id {0} is a {1}", (int)act.EntityId, child.GetType().Name);

                        if (!string.IsNullOrWhiteSpace(child.calledName))
                        {
                            entityName = child.FirstName + " '" + child.calledName + "' " + child.LastName;
                        }
                        
                        entityAge = UIHelper.CalcAge(child.Cpr);

                        // A secret phone number is dropped unless pShowSecretPhoneNr allows it.
                        if (!outlookConfig.pShowSecretPhoneNr && child.IsPhoneNumberSecret) {
                            log.Debug("child's phonenumber is secret. skipping.");
                            entityPhone = "";
                        }

                        // Depending on pShowSecretAddress, a protected address either gets a
                        // marker prefix or is dropped. The same rule applies to parents below.
                        if (child.AddressProtection)
                        {
                            if(outlookConfig.pShowSecretAddress) {
                                log.Debug("child's address is secret but option says show it, we add a prefix like the calendar.");
                                entityAddress = "(Hemmelig adr.) " + entityAddress;
                            } else {
                                log.Debug("child's address is secret. skipping.");
                                entityAddress = "";
                            }
                        }                   
                    }

                    // For a parent only address protection applies. Name, phone and notes stay as
                    // the activity provides them.
                    if (act.EntityType != null && act.EntityType == EntityType.Parent)
                    {
                        ParentObject parent = (ParentObject)DataManagerFactory.parentDataManager.GetObjectByID(((int)act.EntityId).ToString());

                        log.DebugFormat("connected entityobject with id {0} is a {1}", (int)act.EntityId, parent.GetType().Name);

                        if (parent.AddressProtection)
                        {
                            if (outlookConfig.pShowSecretAddress)
                            {
                                log.Debug("parent's address is secret but option says show it, we add a prefix like the calendar.");
                                entityAddress = "(Hemmelig adr.) " + entityAddress;
                            }
                            else {
                                log.Debug("parent's address is secret. skipping.");
                                entityAddress = "";
                            }
                        }
                    }


                    // && binds tighter than ||, so the age flag adds the colon only for a child
                    // entity. The colon depends on the flags alone, not on whether any part is
                    // non-empty.
                    if (outlookConfig.pShowName || isChildEntity && outlookConfig.pShowAge || outlookConfig.pShowAddress || outlookConfig.pShowPhoneNr || outlookConfig.pShowText)
                    {
                        sb.Append(": ");
                    }

                    if (!string.IsNullOrWhiteSpace(entityName) && outlookConfig.pShowName)
                    {
                        sb.Append(entityName);
                    }

                    // Each later part gets a leading comma when the flag of any earlier part is
                    // on, and is appended bare otherwise. Example: with only pShowAge on, a
                    // child's age follows the colon directly.
                    if (isChildEntity && !string.IsNullOrWhiteSpace(entityAge))
                    {
                        if (outlookConfig.pShowAge && outlookConfig.pShowName)
                        {
                            sb.Append(", " + entityAge);
                        }
                        else if (outlookConfig.pShowAge)
                        {
                            sb.Append(entityAge);
                        }
                    }

                    if (!string.IsNullOrWhiteSpace(entityAddress))
                    {
                        if (outlookConfig.pShowAddress)
                        {
                            if (outlookConfig.pShowName || outlookConfig.pShowAge)
                            {
                                sb.Append(", " + entityAddress);
                            }
                            else if (outlookConfig.pShowAddress)
                            {
                                sb.Append(entityAddress);
                            }
                        }
                    }

                    // The phone gets the label "Tlf." only when it follows an earlier part.
                    if (!string.IsNullOrWhiteSpace(entityPhone))
                    {

                        if (outlookConfig.pShowPhoneNr)
                        {
                            if (outlookConfig.pShowName || outlookConfig.pShowAge || outlookConfig.pShowAddress)
                            {
                                sb.Append(", Tlf. " + entityPhone);
                            }
                            else if (outlookConfig.pShowPhoneNr)
                            {
                                sb.Append(entityPhone);
                            }
                        }
                    }

                    // The activity's notes come last.
                    if (!string.IsNullOrWhiteSpace(entityText))
                    {
                        if (outlookConfig.pShowText)
                        {
                            if (outlookConfig.pShowName || outlookConfig.pShowAge || outlookConfig.pShowAddress || outlookConfig.pShowPhoneNr)
                            {
                                sb.Append(", " + entityText);
                            }
                            else if (outlookConfig.pShowText)
                            {
                                sb.Append(entityText);
                            }
                        }
                    }
                    // The closing period is added whenever an entity is linked, even if no part
                    // was appended.
                    sb.Append(".");
                    log.Debug("build subject:"+sb);

                    return sb.ToString();
                }
                catch (System.Exception ex)
                {
                    log.Error("Error generating subject", ex);
                    return null;
                }
            }
            else
            {
                return sb.ToString();
            }
        }


        /// <summary>
        /// Saves twice. The first Save sets the item's LastModificationTime, which is then stored
        /// as OutlookLM; the second Save persists that property. Any failure is logged and rethrown
        /// as an ApplicationException.
        /// </summary>
        private void SaveAppointment(_AppointmentItem appointment)
        {
            try
            {
                log.Debug("SaveAppointment...");
                log.Debug("Start DateTime: " + appointment.Start.ToString("dd-MM-yyyy HH:mm:ss"));
                log.Debug("End DateTime: " + appointment.End.ToString("dd-MM-yyyy HH:mm:ss"));
                log.Debug("Subject: " + appointment.Subject);


                appointment.Save();

                log.Debug("Getting info from saved appointment...");

                DateTime TMCAppointmentOutlookLM = appointment.LastModificationTime;
                appointment.UserProperties.Add(_TMCAppointmentOutlookLMName, OlUserPropertyType.olDateTime, true, 0).Value = TMCAppointmentOutlookLM;


                appointment.Save();
                log.Debug("Appointment saved.");
            }
            catch (System.Exception ex)
            {
                log.Error("Appointment not saved.", ex);
                throw new System.ApplicationException("Aftalen kunne ikke gemmes i Outlook.", ex);
            }
        }

        /// <summary>
        /// Copies the server times into the item. The subject becomes Notes for an "Outlook" pair
        /// and a generated subject for a "ObdeRa" pair; other types keep their subject. Both
        /// change-time properties are refreshed, and SaveAppointment then replaces OutlookLM with
        /// the saved item's own time.
        /// </summary>
        private void UpdateOutlookAppointment(_AppointmentItem oAppt, ActivityObject act)
        {

            log.Debug("UpdateOutlookAppointment");

            string type = oAppt.UserProperties.Add(_TMCAppointmentTypeName, OlUserPropertyType.olText, true, 0).Value.ToString();

            oAppt.Start = act.StartTime;
            oAppt.End = act.EndTime;
            if (type == "Outlook")
            {
                oAppt.Subject = act.Notes;
            }
            else if (type == "ObdeRa")
            {
                oAppt.Subject = GetSubject(act);
            }

            oAppt.UserProperties.Add(_TMCAppointmentObdeRaLMName, OlUserPropertyType.olDateTime, true, 0).Value = act.LastModifiedDateTime;
            oAppt.UserProperties.Add(_TMCAppointmentOutlookLMName, OlUserPropertyType.olDateTime, true, 0).Value = DateTime.Now;

            // This log line casts LastModifiedDateTime, so a null server change time throws here.
            log.Debug("Properties: " + act.BookingId.ToString() + " " + type + " " + ((DateTime)act.LastModifiedDateTime).ToString("dd-MM-yyyy HH:mm:ss") + " " + DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss"));

            SaveAppointment(oAppt);
        }

        /// <summary>
        /// Copies the Outlook times to the server. An "Outlook" pair also sends the subject as
        /// Notes and clears ChildId. A "ObdeRa" pair instead has its Outlook subject regenerated.
        /// </summary>
        private void UpdateObdeRaAppointment(_AppointmentItem oAppt, ActivityObject act)
        {

            log.Debug("UpdateObdeRaAppointment");



            string type = oAppt.UserProperties.Add(_TMCAppointmentTypeName, OlUserPropertyType.olText, true, 0).Value.ToString();

            act.StartTime = oAppt.Start;
            act.EndTime = oAppt.End;
            if (type == "Outlook")
            {
                act.Notes = oAppt.Subject;
            }
            else  if (type == "ObdeRa")
            {
                oAppt.Subject = GetSubject(act);
            }


            // An Outlook-origin activity is sent to the server with no child link.
            if (type == "Outlook")
            {
                act.ChildId = null;
            }

            // Update's result replaces act. If it is null, the item is neither re-stamped nor
            // saved, so its stored change times stay and the next pass compares against them
            // again.
            act = (ActivityObject)adm.Update(act);

            if (act != null)
            {
                oAppt.UserProperties.Add(_TMCAppointmentObdeRaLMName, OlUserPropertyType.olDateTime, true, 0).Value = act.LastModifiedDateTime;
                oAppt.UserProperties.Add(_TMCAppointmentOutlookLMName, OlUserPropertyType.olDateTime, true, 0).Value = DateTime.Now;

                SaveAppointment(oAppt);
            }
        }

        /// <summary>
        /// Handles a second Outlook item carrying the id of a server-origin activity. The original
        /// is resolved, passed to Create, given the copy's times and updated. The item is then
        /// re-tagged with the resulting BookingId and change time, and saved.
        /// </summary>
        private void ObdeRaCopy(_AppointmentItem oAppt)
        {

            log.Debug("ObdeRaCopy");

            //Appointment is already synchronized...

            string TMCAppointmentId = oAppt.UserProperties.Find(_TMCAppointmentIdName, OlUserPropertyType.olText).Value.ToString();


            ActivityObject activityToCopy = ResolveActivity(int.Parse(TMCAppointmentId));

            activityToCopy = (ActivityObject)adm.Create(activityToCopy);

            activityToCopy.StartTime = oAppt.Start;
            activityToCopy.EndTime = oAppt.End;
            activityToCopy = (ActivityObject)adm.Update(activityToCopy);

            
            TMCAppointmentId = activityToCopy.BookingId.ToString();
            string TMCAppointmentType = "ObdeRa";
            // A missing server change time is stored as DateTime.MinValue.
            DateTime TMCAppointmentObdeRaLM = activityToCopy.LastModifiedDateTime ?? DateTime.MinValue;
            DateTime TMCAppointmentOutlookLM = DateTime.Now;
            oAppt = AddTMCPropertiesToApp(TMCAppointmentId, TMCAppointmentType, TMCAppointmentObdeRaLM, TMCAppointmentOutlookLM, oAppt);


            SaveAppointment(oAppt);


            //OutlookContainsAppAdd does not have to be called here during LiveSync,
            //but in BulkSync it has to, so it is only run from here when LiveSync is not running.
            if (!LiveSyncRunning)
            {
                OutlookContainsAppAdd(TMCAppointmentId, TMCAppointmentType);
            }
        }

        /// <summary>
        /// Marks an id as present in Outlook, so the server pass skips it. Callers pass ids that
        /// are new or were just created for the item.
        /// </summary>
        private void OutlookContainsAppAdd(string TMCAppointmentId, string TMCAppointmentType)
        {
            cachedAppointments.Add(int.Parse(TMCAppointmentId), TMCAppointmentType);
            log.DebugFormat("cachedAppointments.Add({0}, {1});", TMCAppointmentId, TMCAppointmentType);
        }


        /// <summary>
        /// Walks the server activities loaded for this connection. A cached id is already in
        /// Outlook. An uncached Outlook-origin activity is queued for deletion from the server. A
        /// server-origin activity in the status range is created in Outlook, and the rest are left
        /// alone. Deletions run after the loop, and 100 percent is reported last.
        /// </summary>
        public void SyncObdeRaAppointments()
        {
            log.Debug("SyncObdeRaAppointments");

            List<ActivityObject> AL = new List<ActivityObject>();

            // The sorted id dumps are built only when Debug logging is on, because they walk both
            // collections.
            if (log.IsDebugEnabled)
            {
                log.Debug("CachedAppointments (successful synchronized Outlook appointments) count : " + cachedAppointments.Count);

                List<string> cachedAppointmentIds = new List<string>();
                foreach (int keyId in cachedAppointments.Keys)
                {
                    cachedAppointmentIds.Add(keyId.ToString());
                }
                cachedAppointmentIds.Sort();
                log.DebugFormat("CachedAppointments list id's : {0}", string.Join(",", cachedAppointmentIds));

                log.Debug("serverActivities count : " + GetActivitiesFromSundServer.Count);

                List<int> serverActivitieIds = new List<int>();
                foreach (ActivityObject appointment in GetActivitiesFromSundServer)
                {
                    serverActivitieIds.Add(appointment.BookingId);
                }
                serverActivitieIds.Sort();
                log.DebugFormat("serverActivities list id's : {0}", string.Join(",", serverActivitieIds));
            }


            log.DebugFormat("Now processing all {0} serverActivities...", GetActivitiesFromSundServer.Count);

            foreach (ActivityObject activityObjectObject in GetActivitiesFromSundServer)
            {
                if (cachedAppointments.ContainsKey(activityObjectObject.BookingId))
                {
                    log.DebugFormat("Activity with id {0} found in cachedAppointments. Found in outlook (already synchronized). Nothing to do.", activityObjectObject.BookingId);
                    Total = Total - 1;
                }
                //Appointments that do exists in our collection, but are handleded by the above loop...
                else if (activityObjectObject.IsOutLook)
                {
                    log.DebugFormat("Activity with id {0}. Not found in outlook. activityObjectObject.isOutLook=true. Outlook appointment's matching activityObject will be deleted from Sund.", activityObjectObject.BookingId);
                    AL.Add(activityObjectObject);
                }
                else if (activityObjectObject.StatusId < _SyncObdeRaAppMax && activityObjectObject.StatusId >= _SyncObdeRaAppMin)
                {
                    log.DebugFormat("Activity with id {0}. Not found in outlook. activityObjectObject.isOutLook=false. Now save ObdeRaAppointment in outlook.", activityObjectObject.BookingId);
                    // SaveObdeRaAppInOutlook caches the id once the item is saved.
                    SaveObdeRaAppInOutlook(activityObjectObject);
                }
                else
                {
                    log.DebugFormat("Activity with id {0}. Not found in outlook. activityObjectObject.isOutLook=false. StatusId < {1} or StatusId > {2}. Don't sync. this appointment."
                        , activityObjectObject.BookingId, _SyncObdeRaAppMin, _SyncObdeRaAppMax);
                }


                // Every server activity counts toward progress, whichever branch it took. The
                // percentage rule and catch are the same as in the first pass.
                ItemsProcessed++;
                if (ItemsProcessed % 5 == 0)
                {
                    try
                    {
                        OnProgressChanged(new OutlookBulkSyncEventArgs(Convert.ToInt32((ItemsProcessed / (float)Total) * (float)100), ItemsProcessed));
                    }
                    catch (System.Exception ex)
                    {
                        log.Warn("Cast error in ProgressChanged...", ex);
                    }
                }

            }



            if (AL.Count != 0)
            {
                log.DebugFormat("{0} outlook appointment(s) in Sund was marked for deletion because no longer present in outlook. Deleting...", AL.Count);
                DeleteOldOutlookAppFromObdeRa(AL);
            }
            else
            {
                log.Debug("No outlook appointments in Sund was missing in Outlook. Nothing to delete.");
            }

            OnProgressChanged(new OutlookBulkSyncEventArgs(100, ItemsProcessed));

        }


        /// <summary>
        /// Removes the queued activities one by one through adm.Remove, with no catch, so an
        /// exception stops the remaining deletions.
        /// </summary>
        private void DeleteOldOutlookAppFromObdeRa(List<ActivityObject> AL)
        {
            log.Debug("DeleteOldOutlookAppFromObdeRa");

            foreach (ActivityObject activityObject in AL)
            {
                log.DebugFormat("Deleting activityObject with id : {0} from sund.", activityObject.BookingId);
                adm.Remove(activityObject);
            }
        }


        /// <summary>
        /// Creates an Outlook appointment for a server-origin activity, sets its subject and times,
        /// tags it with the id, type "ObdeRa" and both change times, saves it and caches the id. It
        /// repeats the caller's status-range test and does nothing for activities outside it.
        /// </summary>
        private void SaveObdeRaAppInOutlook(ActivityObject act)
        {
            log.Debug("SaveObdeRaAppInOutlook");

            if (act.StatusId < _SyncObdeRaAppMax && act.StatusId >= _SyncObdeRaAppMin)
            {
                _AppointmentItem oAppt = (_AppointmentItem)outlookApplication.CreateItem(OlItemType.olAppointmentItem);

                oAppt.Subject = GetSubject(act);
                oAppt.Start = act.StartTime;
                oAppt.End = act.EndTime;

                string TMCAppointmentId = act.BookingId.ToString();
                string TMCAppointmentType = "ObdeRa";
                // The cast throws if the server has no change time.
                DateTime TMCAppointmentObdeRaLM = (DateTime)act.LastModifiedDateTime;
                DateTime TMCAppointmentOutlookLM = DateTime.Now;
                oAppt = AddTMCPropertiesToApp(TMCAppointmentId, TMCAppointmentType, TMCAppointmentObdeRaLM, TMCAppointmentOutlookLM, oAppt);

                SaveAppointment(oAppt);

                OutlookContainsAppAdd(TMCAppointmentId, TMCAppointmentType);
            }
        }






        #endregion MainMethods

        #region EventsCode

        /// <summary>
        /// Attaches the three item handlers to oRestrictedItems. OpenOutlookConnection calls this
        /// only when LiveSyncRunning is already true.
        /// </summary>
        private void EnableOutlookEventHandlers()
        {
            oRestrictedItems.ItemAdd += new ItemsEvents_ItemAddEventHandler(oRestrictedItems_ItemAdd);
            oRestrictedItems.ItemChange += new ItemsEvents_ItemChangeEventHandler(oRestrictedItems_ItemChange);
            oRestrictedItems.ItemRemove += new ItemsEvents_ItemRemoveEventHandler(oRestrictedItems_ItemRemove);
        }

        private void oRestrictedItems_ItemAdd(System.Object Item)
        {

        }

        private void oRestrictedItems_ItemChange(System.Object Item)
        {
        }

        private void oRestrictedItems_ItemRemove()
        {
        }
        #endregion EventsCode

        #region Help Methods

        /// <summary>
        /// Picks the start of the sync range: a number of months back from now, a fixed configured
        /// date, or one month back by default. DateTime.Parse uses the current culture and throws
        /// FormatException on text it cannot read. Values based on now keep their time of day, and
        /// callers reduce them to the date.
        /// </summary>
        private DateTime GetSyncStartTime()
        {
            DateTime syncStartDate;
            if (outlookConfig.pSyncByMonthsBack)
            {
                syncStartDate = DateTime.Now.AddMonths(-outlookConfig.pStartSyncDateMonthBack);
            }
            else if (outlookConfig.pSyncByDate)
            {
                syncStartDate = DateTime.Parse(outlookConfig.pStartSyncDate);
            }
            else
            {
                syncStartDate = DateTime.Now.AddMonths(-1);
            }
            return syncStartDate;
        }

        /// <summary>
        /// Picks the end of the sync range: months forward from now, a fixed configured date, or 24
        /// months ahead when neither option is set. Months-forward takes precedence over the fixed
        /// date, just as months-back does at the start.
        /// </summary>
        private DateTime CalculateSyncEndDate()
        {
            if (outlookConfig.pSyncByMonthsForward)
            {
                return DateTime.Now.AddMonths(outlookConfig.pEndSyncDateMonth);
            }else if (outlookConfig.pSyncToDate)
            {
                return DateTime.Parse(outlookConfig.pEndSyncDate);
            }

            return DateTime.Now.AddMonths(24);
        }


        /// <summary>
        /// Counts only while Total is null. Example: 120 appointment items and 80 server activities
        /// give 200.
        /// </summary>
        private int CalculateTotalItemsToSync()
        {
            if (Total == null)
            {
                var outlookAppointmentCount = CountOutlookAppointments(oRestrictedItems);
                
                log.Info("Total number of appointments in Outlook = " + outlookAppointmentCount);
                log.Info("Total number of appointments in ObdeRa = " + GetActivitiesFromSundServer.Count.ToString());

                Total = outlookAppointmentCount + GetActivitiesFromSundServer.Count;
            }

            return (int)Total;
        }

        #endregion Help Methods

        #region Private Properties

        /// <summary>
        /// Loads the current user's activities whose startTime lies in the sync range, once per
        /// connection. It uses the same start and end helpers as the Outlook filter, evaluated at
        /// the moment of first access.
        /// </summary>
        private DataList GetActivitiesFromSundServer
        {
            get
            {
                if (_appointmentsFromSundServer == null)
                {
                    DataFilterList filters = new DataFilterList();
                    filters.Add(new SingleFieldFilter("primaryDentistId", TMCUser.UserId));
                    filters.Add(new SingleFieldDateRangeFilter("startTime", GetSyncStartTime(), CalculateSyncEndDate()));

                    _appointmentsFromSundServer = adm.GetDataList(filters);
                }

                return _appointmentsFromSundServer;
            }
        }


        #endregion Private Properties

    }

}
