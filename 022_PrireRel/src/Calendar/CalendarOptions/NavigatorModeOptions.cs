namespace PrireRel.Calendar
{
    /// <summary>
    /// The calendar's option sets, named as CalendarOptions.X.
    /// </summary>
    public static partial class CalendarOptions
    {
        public enum NavigatorModeOptions
        {
            Mouse,
            Keyboard
        }
    }
}
