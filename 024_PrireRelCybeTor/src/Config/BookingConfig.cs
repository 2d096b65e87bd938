/*
 * Holds booking calendar settings as one configuration section, registered under ID 1305.
 * XmlSerializer writes it through its public read/write properties.
 */
using System.Drawing;
using System.Xml.Serialization;
using PrireRel.Configuration;

namespace PrireRel.CybeTor.Config
{
    /// <summary>
    /// Summary description for ServerConfig.
    /// </summary>
    [XmlRoot("ServerConfig")]
    public class BookingConfig : BaseConfig, IBookingConfig
    {
        public BookingConfig() { }
        /// <summary>
        /// ConfigFactory stores this section under this value, so it must differ from every other
        /// section's FunctionID or the scan fails on a duplicate key.
        /// </summary>
        public static string ConfigID = "1305";


        override public string FunctionID
        {
            get
            {
                return ConfigID;
            }
        }
        override public string FunctionName
        {
            get
            {
                return "Server";
            }
        }

        public void Save()
        {
            throw new System.NotImplementedException();
        }

        public bool ShowSaturday { get; set; }

        public bool ShowSunday { get; set; }

        

        public int AutomaticRefresh { get; set; }

        public int AutomaticRefreshInterval { get; set; }

        public int WorkDayStartHour { get; set; }

        public int WorkDayEndHour { get; set; }

        public int DefaultBookingStatus { get; set; }
        public string BookingSettingsFilename { get; set; }

        public int BookingColumnsDay { get; set; }
        public int BookingColumnsSpan { get; set; }

        public int DefaultBookingType { get; set; }
        public bool UseDefaultBookingType { get; set; }
        public bool UseDefaultBookingStatus { get; set; }
        /// <summary>
        /// XmlSerializer skips the Color itself; the string property below carries it in the file
        /// under this element name.
        /// </summary>
        [XmlIgnore]
        public Color BookingAvailabilityBackgroundColor { get; set; }

        [XmlElement("BookingAvailabilityBackgroundColor")]
        public string BookingAvailabilityBackgroundColorHtml
        {
            // ColorTranslator gives a name for named colors and #RRGGBB otherwise, so RGB
            // 255,128,0 gives #FF8000. An unset Color.Empty yields an empty string.
            get => ColorTranslator.ToHtml(BookingAvailabilityBackgroundColor);
            set
            {
                // Null or empty text leaves the current color unchanged, so an empty element
                // written for Color.Empty reads back as Color.Empty.
                if (!string.IsNullOrEmpty(value))
                    BookingAvailabilityBackgroundColor = ColorTranslator.FromHtml(value);
            }
        }

        public int this[object OverviewDefaultRange]
        {
            get => throw new System.NotImplementedException();
            set => throw new System.NotImplementedException();
        }
        public bool PrinterPreviewLists { get; set; }
        public bool PrinterPreviewCards { get; set; }
        public int ColumnWidthBeforeColorOnly { get; set; }
        public int OverviewDefaultRange { get; set; }
        public int CalendarFontSize { get; set; }
        public string CalendarFont { get; set; }
    }
}
