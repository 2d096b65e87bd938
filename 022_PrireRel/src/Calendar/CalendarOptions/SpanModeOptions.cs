namespace PrireRel.Calendar.CalendarOptions
{
    public enum SpanModeOptions
    {
        DayAll = 0,
        WeekAll = 1,
        MonthAll = 2
    }
}
