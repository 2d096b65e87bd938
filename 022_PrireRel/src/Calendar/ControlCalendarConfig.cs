namespace PrireRel.Calendar
{
    using System.Drawing;

    /// <summary>
    /// Display settings of a ControlCalendar: fonts, shown weekdays, the work day's hours and the
    /// colours. The calendar reads them on each paint and reload.
    /// </summary>
    public class ControlCalendarConfig
    {
        public Font CalendarFontGeneral = new Font("Verdana", 7f);
        public Font CalendarFontSlot = new Font("Verdana", 7f);
        public bool ShowSaturday = false;
        public bool ShowSunday = false;
        public int WorkDayStartHour = 8;
        public int WorkDayEndHour = 16;
        /// <summary>
        /// Columns narrower than this many pixels draw their slots as colour only, without text.
        /// </summary>
        public int ColumnWidthBeforeColorOnly = 40;
        public Color AvailabilityBackgroundColor = Color.FromArgb(231, 243, 255);
        public bool ColumnShowDayNamesDay = true;
        public bool ColumnShowDayNamesWeek = true;
        public bool ColumnShowDayNamesMonth = false;

        public Color[] ColorsUnselected = new Color[] { Color.White, Color.FromArgb(247, 247, 247) };
        public Color HeaderColor = Color.FromArgb(231, 243, 255);
        public Color SelectedColor = Color.FromArgb(255, 121, 24);
        public Color SelectionColor = Color.FromArgb(255, 220, 190);
        public Color GridColor = Color.FromArgb(200, 200, 200);

        /// <summary>
        /// The child-health client's green colours.
        /// </summary>
        public void SetObdeRaColors()
        {
            ColorsUnselected = new Color[] { Color.White, Color.FromArgb(242, 250, 240) };
            HeaderColor = Color.FromArgb(230, 248, 227);
            SelectedColor = Color.FromArgb(243, 77, 0);
            SelectionColor = Color.FromArgb(253, 215, 190);
            GridColor = Color.FromArgb(190, 215, 185);
        }
    }
}
