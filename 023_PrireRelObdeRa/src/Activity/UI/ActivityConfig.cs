/*
 * Holds the activity module's settings on top of BaseConfig. It gives the config ID and name, a
 * default activity type, and a default booking status and booking type, each booking default with
 * a flag for whether it applies. It also keeps a card print-preview flag and a save-warning flag.
 * Several properties always read 0 or false and discard any value assigned to them.
 */
using PrireRel.ObdeRa.Config;

namespace PrireRel.ObdeRa.Activity.UI
{
    /// <summary>
    /// Configuration for activity module. Supports printing settings, view settings.
    /// </summary>
    public class ActivityConfig : BaseConfig
    {
        private bool _PrinterPreviewCards;
        /// <summary>
        /// All three default IDs start at -1, and the matching UseDefault flags start false until
        /// set.
        /// </summary>
        private int _DefaultActivityType = -1;
        private int _DefaultBookingStatus = -1;
        private int _DefaultBookingType = -1;
        private bool _UseDefaultBookingStatus;
        private bool _UseDefaultBookingType;
        /// <summary>
        /// Starts true, so the save warning is on until it is switched off.
        /// </summary>
        private bool showWarningOnSave = true;

        public ActivityConfig()
        {
        }

        public override string FunctionID
        {
            // Returns the shared static ConfigID, so reassigning that field changes the ID every
            // instance reports.
            get { return ActivityConfig.ConfigID; }
        }

        public override string FunctionName
        {
            get { return "Activity"; }
        }

        public int DefaultActivityType
        {
            get { return _DefaultActivityType; }
            set
            {
                _DefaultActivityType = value;
            }
        }

        public bool PrinterPreviewCards
        {
            get { return _PrinterPreviewCards; }
            set
            {
                _PrinterPreviewCards = value;
            }
        }

        /// <summary>
        /// Always reads 0 and ignores writes. PatientCardShowBookingsFrom and OverviewDefaultRange
        /// do the same, and PrinterPreviewLists always reads false.
        /// </summary>
        public int PatientCardShowBookingsTo
        {
            get { return 0; }
            set { }
        }

        public bool UseDefaultBookingStatus
        {
            get { return _UseDefaultBookingStatus; }
            set
            {
                _UseDefaultBookingStatus = value;
            }
        }

        public int DefaultBookingStatus
        {
            get { return _DefaultBookingStatus; }
            set
            {
                _DefaultBookingStatus = value;
            }
        }

        public bool UseDefaultBookingType
        {
            get { return _UseDefaultBookingType; }
            set
            {
                _UseDefaultBookingType = value;
            }
        }

        public int DefaultBookingType
        {
            get { return _DefaultBookingType; }
            set
            {
                _DefaultBookingType = value;
            }
        }

        public int PatientCardShowBookingsFrom
        {
            get { return 0; }
            set { }
        }

        public int OverviewDefaultRange
        {
            get { return 0; }
            set { }
        }

        public bool PrinterPreviewLists
        {
            get { return false; }
            set { }
        }

        public bool ShowWarningOnSave
        {
            get { return showWarningOnSave; }
            set { showWarningOnSave = value; }
        }

        #region constants
        /// <summary>
        /// Public static and not readonly, so code anywhere can reassign these values for every
        /// user of the class.
        /// </summary>
        public static int MinimumActivityDuration = 5;
        public static string ConfigID = "1000";
        #endregion
    }
}
