// Stand-in for the company's care-API REST client (SolteqCare.Api.Client.Model and
// RenmenoCare.Api.Client.Model): the data the API methods send and answer.
using System;
using System.Collections.Generic;
using Newtonsoft.Json;
using Newtonsoft.Json.Converters;

namespace SolteqCare.Api.Client.Model
{
    /// <summary>
    /// Plain data classes that Newtonsoft.Json builds from and writes to the API's JSON by property
    /// name, with no logic or checks of their own. Because of StringEnumConverter,
    /// ReservationResultType travels as its name, such as "NextAvailableTime", not as a number.
    /// When the JSON leaves a property out, a DateTime or int keeps its default and a list stays
    /// null, while ClinicId, being int?, can hold null.
    /// </summary>
    public class AvailableReport
    {
        public string Name { get; set; }
        public string Translation { get; set; }
    }

    [JsonConverter(typeof(StringEnumConverter))]
    public enum ReservationResultType
    {
        NextAvailableTime
    }

    public class TimeSlotCriteria
    {
        public DateTime StartDate { get; set; }
        public int Duration { get; set; }
        public int DentistId { get; set; }
        public int ChairId { get; set; }
        public List<int> ChairIds { get; set; }
        public int? ClinicId { get; set; }
        public int Count { get; set; }
        public int HourMask { get; set; }
        public int DayMask { get; set; }
        public int WeekMask { get; set; }
        public string Owner { get; set; }
        public ReservationResultType ResultType { get; set; }
    }

    public class AvailableTime
    {
        public AvailableTimeSlot TimeSlot { get; set; }
        public AvailableTimeDentist Dentist { get; set; }
        public AvailableTimeChair Chair { get; set; }
    }

    public class AvailableTimeSlot
    {
        public DateTime StartTime { get; set; }
        public int Length { get; set; }
    }

    public class AvailableTimeDentist
    {
        public int DentistId { get; set; }
        public string Name { get; set; }
    }

    public class AvailableTimeChair
    {
        public int ChairId { get; set; }
        public string Name { get; set; }
    }

    public class TandBooking
    {
        public int Id { get; set; }
        public DateTime StartTime { get; set; }
        public DateTime EndTime { get; set; }
        public DateTime MeetingTime { get; set; }
        public int Status { get; set; }
        public int BookingTypeId { get; set; }
        public string Notes { get; set; }
        public int PatientId { get; set; }
        public string BookingText { get; set; }
        public int PrimaryDentistId { get; set; }
        public bool Emergency { get; set; }
        public List<int> ChairIds { get; set; }
        public List<int> OtherDentistIds { get; set; }
        public int NotificationMedia { get; set; }
        public string SiblingsBookingId { get; set; }
        public bool RequestHealthSchema { get; set; }
        public string PatientResponse { get; set; }
        public List<int> SelectedSiblings { get; set; }
        public List<int> SiblingsBookings { get; set; }
        public int TotalBookingsTime { get; set; }
    }

    public class Booking
    {
        public int Id { get; set; }
        public int PatientId { get; set; }
        public string Warnings { get; set; }
    }

    public class TandBookingPostResult
    {
        public bool Succeeded { get; set; }
        public string ErrorMessage { get; set; }
        public Booking Booking { get; set; }
        public List<int> NewSiblingBookings { get; set; }
    }

    public class TandBookingPutResult
    {
        public bool Succeeded { get; set; }
        public string ErrorMessage { get; set; }
        public Booking UpdatedBooking { get; set; }
    }

    public class SiblingBooking
    {
        public int BookingId { get; set; }
        public string BookingStatus { get; set; }
        public string BookingType { get; set; }
        public string Clinic { get; set; }
        public string Dentist { get; set; }
        public DateTime StartTime { get; set; }
        public DateTime EndTime { get; set; }
        public string RiskProfile { get; set; }
        public string SiblingCpr { get; set; }
        public string SiblingName { get; set; }
        public string SiblingsBookingId { get; set; }
    }

    public class ConsentDetails
    {
        public List<ConsentHistory> History { get; set; }
    }

    public class ConsentHistory
    {
        public DateTime Time { get; set; }
        public string Description { get; set; }
    }
}

namespace RenmenoCare.Api.Client.Model
{
    public class ReportParameter
    {
        public string Name { get; set; }
        public string DataType { get; set; }
        public string MaximumLength { get; set; }
    }
}
