namespace PrireRel.ObdeRa.Activity.UI.Calendar
{
    /// <summary>
    /// The calendar configuration
    /// </summary>
	public class CalendarConfig : Config.BaseConfig
	{
        /// <summary>
        /// The ID
        /// Indikerer, hvilken modulkode, der er tale om
        /// </summary>
        public static string ConfigID = "1001";

        /// <summary>
        /// Both weekend days start hidden, since bool fields default to false.
        /// </summary>
        private bool _showSaturday;
        private bool _showDayNamesWeek;
        private bool _showDayNamesMonth;
        private bool _showDayNamesDay;
        /// <summary>
        /// CalendarFont and CalendarFontName are separate fields that both default to Verdana, and
        /// setting one leaves the other unchanged.
        /// </summary>
        private string _CalendarFont = "Verdana";
        /// <summary>
        /// Working hours default to 8 through 16, and the setters do no range check, so nothing
        /// stops a start hour later than the end hour.
        /// </summary>
        private int _workDayStartHour = 8;
        private bool _showSunday;
        /// <summary>
        /// Span mode 0 is the default, and any integer is accepted by the setter.
        /// </summary>
        private int defaultSpanMode=0;
        /// <summary>
        /// The calendar font name
        /// </summary>
        private string _CalendarFontName="Verdana";
        /// <summary>
        /// Default font size is 7, used together with CalendarFontName.
        /// </summary>
        private int _calendarFontSize=7;
        private int _ColumnWidthBeforeColorOnly=10;
        private int _workDayEndHour = 16;

		/// <summary>
		/// Constructor
		/// </summary>
		public CalendarConfig()
		{
		}
		/// <summary>
		/// FunctionID
		/// </summary>
        public override string FunctionID
		{get {return ConfigID;}}
		/// <summary>
		/// FunctionName
		/// </summary>
		public override string FunctionName
		{get {return "Calendar";}}
		/// <summary>
		/// CalendarFont
		/// </summary>
		public string CalendarFont
		{get {return _CalendarFont;} set {_CalendarFont = value;}}
		/// <summary>
		/// ShowSaturday
		/// </summary>
		public bool ShowSaturday
		{get {return _showSaturday;} set {_showSaturday = value;}}
		/// <summary>
		/// ShowDayNamesDay
		/// </summary>
		public bool ShowDayNamesDay
		{get {return _showDayNamesDay;} set {_showDayNamesDay = value;}}
		/// <summary>
		/// ShowDayNamesMonth
		/// </summary>
		public bool ShowDayNamesMonth
		{get {return _showDayNamesMonth;} set {_showDayNamesMonth = value;}}
		/// <summary>
		/// ShowDayNamesWeek
		/// </summary>
		public bool ShowDayNamesWeek
		{get {return _showDayNamesWeek;} set {_showDayNamesWeek = value;}}
		/// <summary>
		/// WorkDayStartHour
		/// </summary>
		public int WorkDayStartHour
		{get {return _workDayStartHour;} set {_workDayStartHour = value;}}
        /// <summary>
        /// ShowSunday
        /// </summary>
        public bool ShowSunday { get { return _showSunday; } set { _showSunday = value; } }
        /// <summary>
        /// Visuel info om, hvilken calendarfont, der skal bruges
        /// </summary>
        public string CalendarFontName { get { return _CalendarFontName; } set { _CalendarFontName = value; } }
        /// <summary>
        /// Visuel info om, hvilken kalendarfontsize, der skal bruges
        /// </summary>
        public int CalendarFontSize { get { return _calendarFontSize; } set { _calendarFontSize = value; } }
        /// <summary>
        /// Visuel info om, hvilken bre kolonnebredde, der skal bruges
        /// </summary>
        public int ColumnWidthBeforeColorOnly { get { return _ColumnWidthBeforeColorOnly; } set { _ColumnWidthBeforeColorOnly = value; } }
        /// <summary>
        /// The getter always returns 1 and the setter discards the value, so a stored setting never
        /// takes effect.
        /// </summary>
        public int AutomaticRefresh { get { return 1; } set { } }
        public int WorkDayEndHour { get { return _workDayEndHour;}  set { _workDayEndHour = value; } }
        public int DefaultSpanMode { get { return defaultSpanMode;}  set { defaultSpanMode = value; } }
        /// <summary>
        /// Excluded from XML serialization, since the getter always returns Blue and the setter
        /// ignores any value.
        /// </summary>
        [System.Xml.Serialization.XmlIgnore]
        public System.Drawing.Color BookingAvailabilityBackgroundColor { get { return System.Drawing.Color.Blue; } set { } }
    }
}
