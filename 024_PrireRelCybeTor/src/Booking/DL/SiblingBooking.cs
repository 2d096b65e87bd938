/*
 * Plain data holder for a sibling's booking, with no behaviour; unlike BookingObject, its
 * RiskProfile and BookingStatus are strings, while BookingId is an int.
 */
namespace PrireRel.CybeTor.Booking.DL
{
    public class SiblingBooking
    {
        public string SiblingName { get; set; }
        public string SiblingCpr { get; set; }
        public string BookingType { get; set; }
        public int Duration { get; set; }
        public System.DateTime StartTime { get; set; }
        public string BookingStatus { get; set; }
        public string Dentist { get; set; }
        public string Clinic { get; set; }
        public string SiblingsBookingId { get; set; }
        public string RiskProfile { get; set; }
        public int BookingId { get; set; }
    }
}
