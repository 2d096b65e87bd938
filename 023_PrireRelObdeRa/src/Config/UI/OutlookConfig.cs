/*
 * Holds the synchronization settings, registered as function "10000" named "Synchronization".
 * Private fields carry the defaults, and public properties prefixed with "p" read and write them
 * one to one. The settings cover the Outlook profile and user, the sync window, the default
 * filters and the display flags. The window is given either as start and end date strings or as
 * month counts, selected by four independent boolean flags. The class does not enforce that only
 * one of those flags is set. Two of the default filter ids use -1 as an "unset" marker that their
 * getters turn into null. pCopyAppSubjectToObdeRa has only a getter, so it always reports its
 * initial true.
 */
#region

using System;
using PrireRel.Configuration;

#endregion

namespace PrireRel.ObdeRa.Config.UI
{
    public class OutlookConfig : BaseConfig
    {
        public static string ConfigID = "10000";
        private bool AutoStartLiveSync;

        private bool CopyAppSubjectToObdeRa = true;

        /// <summary>
        /// The district default starts as null, but the local area default starts at -1. Both read
        /// as null because their getters normalize -1.
        /// </summary>
        private System.Nullable<int> DefaultSyncDistrict = null;

        private System.Nullable<int> DefaultSyncLocalArea = -1;

        /// <summary>
        /// Type and status are plain ints with no normalization, so callers read -1 itself as the
        /// default.
        /// </summary>
        private int DefaultSyncStatus = -1;

        private int DefaultSyncType = -1;
        private bool EnableOutlookSync;
        /// <summary>
        /// Both dates are kept as raw text. Nothing in this class parses or validates them.
        /// </summary>
        private string EndSyncDate = "01/01/2099";
        /// <summary>
        /// 24 is the forward month count and StartSyncDateMonthBack's 1 is the backward count.
        /// Neither is range checked.
        /// </summary>
        private int EndSyncDateMonth = 24;
        private bool LeavePrivateAppAlone = false;
        private string OutlookProfile = "";

        /// <summary>
        /// All display flags default to true, including the secret address and phone number flags.
        /// </summary>
        private bool ShowAddress = true;

        private bool ShowAge = true;

        private bool ShowName = true;

        private bool ShowPhoneNr = true;

        private bool ShowSecretAddress = true;

        private bool ShowSecretPhoneNr = true;

        private bool ShowText = true;
        private string StartSyncDate = "01/01/2006";
        private int StartSyncDateMonthBack = 1;
        /// <summary>
        /// SyncByDate and SyncByMonthsForward both default to true, while SyncToDate and
        /// SyncByMonthsBack default to false.
        /// </summary>
        private bool SyncByDate = true;
        private bool SyncByMonthsBack;
        private bool SyncByMonthsForward = true;

        private bool SyncToDate;
        private string Username = "";

        public OutlookConfig()
        { }

        public override string FunctionID => ConfigID;

        public override string FunctionName => "Synchronization";

        public bool pEnableOutlookSync
        {
            get { return EnableOutlookSync; }
            set { EnableOutlookSync = value; }
        }

        public bool pAutoStartLiveSync
        {
            get { return AutoStartLiveSync; }
            set { AutoStartLiveSync = value; }
        }

        public string pOutlookProfile
        {
            get { return OutlookProfile; }
            set { OutlookProfile = value; }
        }

        public string pUsername
        {
            get { return Username; }
            set { Username = value; }
        }

        public string pStartSyncDate
        {
            get { return StartSyncDate; }
            set { StartSyncDate = value; }
        }

        public string pEndSyncDate
        {
            get { return EndSyncDate; }
            set { EndSyncDate = value; }
        }

        public int pStartSyncDateMonthBack
        {
            get { return StartSyncDateMonthBack; }
            set { StartSyncDateMonthBack = value; }
        }

        public int pEndSyncDateMonth
        {
            get { return EndSyncDateMonth; }
            set { EndSyncDateMonth = value; }
        }

        public System.Nullable<int> pDefaultSyncLocalArea
        {
            get
            {
                // Normalizes a stored -1 to null and writes it back. Once read, the field no
                // longer holds -1.
                if ((DefaultSyncLocalArea != null) && DefaultSyncLocalArea == -1)
                {
                    DefaultSyncLocalArea = null;
                }
                return DefaultSyncLocalArea;
            }
            set { DefaultSyncLocalArea = value; }
        }

        public Nullable<int> pDefaultSyncDistrict
        {
            get
            {
                // Same -1 to null normalization as pDefaultSyncLocalArea.
                if ((DefaultSyncDistrict != null) && DefaultSyncDistrict == -1)
                {
                    DefaultSyncDistrict = null;
                }

                return DefaultSyncDistrict;
            }
            set
            {
                DefaultSyncDistrict = value;
            }
        }

        public int pDefaultSyncType
        {
            // Returns -1 untouched when no type was chosen, unlike the nullable area and district
            // defaults.
            get { return DefaultSyncType; }
            set { DefaultSyncType = value; }
        }

        public int pDefaultSyncStatus
        {
            get { return DefaultSyncStatus; }
            set { DefaultSyncStatus = value; }
        }

        public bool pSyncByDate
        {
            get { return SyncByDate; }
            set { SyncByDate = value; }
        }

        public bool pSyncToDate
        {
            get { return SyncToDate; }
            set { SyncToDate = value; }
        }

        public bool pSyncByMonthsBack
        {
            get { return SyncByMonthsBack; }
            set { SyncByMonthsBack = value; }
        }

        public bool pSyncByMonthsForward
        {
            get { return SyncByMonthsForward; }
            set { SyncByMonthsForward = value; }
        }

        public bool pLeavePrivateAppAlone
        {
            get { return LeavePrivateAppAlone; }
            set { LeavePrivateAppAlone = value; }
        }

        /// <summary>
        /// No setter exists and nothing here assigns the field, so this reads true on every
        /// instance.
        /// </summary>
        public bool pCopyAppSubjectToObdeRa
        {
            get
            {
                return CopyAppSubjectToObdeRa;
            }
        }

        public bool pShowName
        {
            get { return ShowName; }
            set { ShowName = value; }
        }

        public bool pShowAge
        {
            get { return ShowAge; }
            set { ShowAge = value; }
        }

        public bool pShowText
        {
            get { return ShowText; }
            set { ShowText = value; }
        }

        public bool pShowAddress
        {
            get { return ShowAddress; }
            set { ShowAddress = value; }
        }

        public bool pShowSecretAddress
        {
            get { return ShowSecretAddress; }
            set { ShowSecretAddress = value; }
        }

        public bool pShowPhoneNr
        {
            get { return ShowPhoneNr; }
            set { ShowPhoneNr = value; }
        }

        public bool pShowSecretPhoneNr
        {
            get { return ShowSecretPhoneNr; }
            set { ShowSecretPhoneNr = value; }
        }
    }
}
