namespace PrireRel.Calendar
{
    /// <summary>
    /// The calendar's option sets, named as CalendarOptions.X.
    /// </summary>
    public static partial class CalendarOptions
    {
        /// <summary>
        /// Chooses which resource set the calendar loads entries for.
        /// </summary>
        public enum FilterModeOptions
        {
            ClinicSingleDentist = 0,
            Clinic = 1,
            Chair = 2,
            Dentist = 3
        }
    }
}
