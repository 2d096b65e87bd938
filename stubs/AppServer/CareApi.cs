// Stand-in for the company's care API (the REST service behind the SolteqCare/RenmenoCare API client
// stand-in in stubs/CareApiClient): stores the JSON it is sent, keyed by path; the booking calls
// (GetSiblingsBookings, PostReservations, PostTandBooking, PutTandBooking) work on the stored
// availability and bookings; GetReports lists no reports.
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;

namespace AppServer
{
    public class CareApi
    {
        private readonly string folder;
        private readonly Booking booking;

        public CareApi(string dataFolder, Booking booking)
        {
            folder = Path.Combine(dataFolder, "careapi");
            this.booking = booking;
        }

        /// <summary>
        /// userDentistId is the dentistId of the calling user (from its bearer token), or null.
        /// A request with a body stores it under the path and is answered with it; GET answers what
        /// is stored under the path, DELETE removes it; nothing stored gives JSON null.
        /// </summary>
        public string Handle(string method, string path, string body, string userDentistId)
        {
            if (path.EndsWith("/GetSiblingsBookings"))
            {
                Match patientId = Regex.Match(body ?? "", "\"patientId\"\\s*:\\s*(\\d+)");
                return booking.SiblingsBookings(patientId.Success ? int.Parse(patientId.Groups[1].Value) : 0);
            }
            if (path.EndsWith("/PostReservations"))
            {
                return booking.PostReservations(body);
            }
            if (path.EndsWith("/PostTandBooking"))
            {
                return booking.PostTandBooking(body, userDentistId);
            }
            if (path.EndsWith("/PutTandBooking"))
            {
                return booking.PutTandBooking(body, userDentistId);
            }
            if (path.EndsWith("/GetReports"))
            {
                // The reports a reporter may run are the care API's statistic definitions, of which
                // the stand-in holds none (as the dental client's statistics engine stand-in).
                return "[]";
            }
            string file = Path.Combine(folder, FileName(path));
            if (method == "DELETE")
            {
                string removed = File.Exists(file) ? File.ReadAllText(file, Encoding.UTF8) : "null";
                File.Delete(file);
                return removed;
            }
            if (!string.IsNullOrWhiteSpace(body))
            {
                Directory.CreateDirectory(folder);
                File.WriteAllText(file, body, new UTF8Encoding(false));
                return body;
            }
            return File.Exists(file) ? File.ReadAllText(file, Encoding.UTF8) : "null";
        }

        private static string FileName(string path)
        {
            IEnumerable<char> name = path.Trim('/').Select(c => char.IsLetterOrDigit(c) || c == '-' || c == '.' ? c : '_');
            return new string(name.ToArray()) + ".json";
        }
    }
}
