namespace PrireRel.Calendar
{
    /// <summary>
    /// The calendar's option sets, named as CalendarOptions.X.
    /// </summary>
    public static partial class CalendarOptions
    {
        public enum SpanModeOptions
        {
            DayAll = 0,
            WeekAll = 1,
            MonthAll = 2,
            Day = DayAll,
            Week = WeekAll,
            Month = MonthAll,
            // A single day, shown on the day page.
            OneDay = DayAll
        }
    }
}
