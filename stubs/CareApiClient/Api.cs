// Stand-in for the company's care-API REST client (SolteqCare.Api.Client.Api): the API classes
// that 022/023/024/031 call.
using System.Collections.Generic;
using SolteqCare.Api.Client.Client;
using SolteqCare.Api.Client.Model;

namespace SolteqCare.Api.Client.Api
{
    /// <summary>
    /// Each API class keeps the Configuration it was built with and hands it to ApiClient.Call with
    /// its own method name and an anonymous object of its arguments, so each method becomes one
    /// JSON POST named after it.
    /// </summary>
    public class ReportsApi
    {
        private readonly Configuration configuration;

        public ReportsApi(Configuration configuration)
        {
            this.configuration = configuration;
        }

        public List<AvailableReport> GetReports()
        {
            return ApiClient.Call<List<AvailableReport>>(configuration, "GetReports", new { });
        }
    }

    public class ReservationsApi
    {
        private readonly Configuration configuration;

        public ReservationsApi(Configuration configuration)
        {
            this.configuration = configuration;
        }

        public List<AvailableTime> PostReservations(TimeSlotCriteria timeSlotCriteria)
        {
            return ApiClient.Call<List<AvailableTime>>(configuration, "PostReservations", new { timeSlotCriteria });
        }
    }

    public class TandBookingApi
    {
        private readonly Configuration configuration;

        public TandBookingApi(Configuration configuration)
        {
            this.configuration = configuration;
        }

        public List<SiblingBooking> GetSiblingsBookings(int patientId)
        {
            return ApiClient.Call<List<SiblingBooking>>(configuration, "GetSiblingsBookings", new { patientId });
        }

        public TandBookingPostResult PostTandBooking(TandBooking tandBooking)
        {
            return ApiClient.Call<TandBookingPostResult>(configuration, "PostTandBooking", new { tandBooking });
        }

        public TandBookingPutResult PutTandBooking(TandBooking tandBooking)
        {
            return ApiClient.Call<TandBookingPutResult>(configuration, "PutTandBooking", new { tandBooking });
        }
    }

    public class ConsentApi
    {
        private readonly Configuration configuration;

        public ConsentApi(Configuration configuration)
        {
            this.configuration = configuration;
        }

        public ConsentDetails Details(int id)
        {
            return ApiClient.Call<ConsentDetails>(configuration, "Details", new { id });
        }
    }
}
