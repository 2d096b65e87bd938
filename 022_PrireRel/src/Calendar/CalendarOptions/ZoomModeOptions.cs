namespace PrireRel.Calendar
{
    /// <summary>
    /// The calendar's option sets, named as CalendarOptions.X.
    /// </summary>
    public static partial class CalendarOptions
    {
        public enum ZoomModeOptions
        {
            AM = 0,
            PM = 1,
            AllDay = 2,
            // Hours widened from the work day to the earliest and latest entry shown.
            Dynamic = 3,
            None = AllDay,
            Morning = AM,
            Afternoon = PM
        }
    }
}
