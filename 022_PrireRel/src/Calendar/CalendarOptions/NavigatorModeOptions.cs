namespace PrireRel.Calendar.CalendarOptions
{
    public enum NavigatorModeOptions
    {
        Mouse,
        Keyboard
    }
}
