namespace PrireRel.Calendar.CalendarOptions
{
    public enum ZoomModeOptions
    {
        AM = 0,
        PM = 1,
        AllDay = 2
    }
}
