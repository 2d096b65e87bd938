/*
 * Booking settings: weekend visibility, refresh, work-day hours, the default status and type with
 * their enable flags, column counts, colours, printer preview, calendar font and overview range.
 * Save persists them.
 */
namespace PrireRel.Configuration
{
    using System.Drawing;
    using System.IO.IsolatedStorage;

    public interface IBookingConfig
    {
        bool ShowSaturday { get; set; }
        bool ShowSunday { get; set; }

        int AutomaticRefresh { get; set; }

        int AutomaticRefreshInterval { get; set; }

        /// <summary>
        /// The start and end hours are plain ints; nothing here limits them to 0–23 or puts them in
        /// order.
        /// </summary>
        int WorkDayStartHour { get; set; }

        int WorkDayEndHour { get; set; }

        int DefaultBookingStatus { get; set; }

        string BookingSettingsFilename { get; set; }

        int BookingColumnsDay { get; set; }

        int BookingColumnsSpan { get; set; }

        int DefaultBookingType { get; set; }

        bool UseDefaultBookingType { get; set; }

        bool UseDefaultBookingStatus { get; set; }

        Color BookingAvailabilityBackgroundColor { get; set; }

        int this[object OverviewDefaultRange] { get; set; }

        bool PrinterPreviewLists { get; set; }
        bool PrinterPreviewCards { get; set; }

        int ColumnWidthBeforeColorOnly { get; set; }

        int OverviewDefaultRange { get; set; }

        int CalendarFontSize { get; set; }

        string CalendarFont { get; set; }

        void Save();
    }
}
