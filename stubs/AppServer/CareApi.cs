// Stand-in for the company's care API (the REST service behind the SolteqCare/RenmenoCare API client
// stand-in in stubs/CareApiClient): stores the JSON it is sent, keyed by path; the booking calls
// (GetSiblingsBookings, PostReservations, PostTandBooking, PutTandBooking) work on the stored
// availability and bookings, and GetReports lists the stored reports.
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Web.Script.Serialization;

namespace AppServer
{
    public class CareApi
    {
        private readonly string folder;
        private readonly Booking booking;
        private readonly Stores stores;

        public CareApi(string dataFolder, Booking booking, Stores stores)
        {
            folder = Path.Combine(dataFolder, "careapi");
            this.booking = booking;
            this.stores = stores;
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
                // The reports the statistics window may run: the stored availableReport records.
                return new JavaScriptSerializer().Serialize(stores["availableReport"].Records
                    .Select(r => new { Name = EntityStore.Value(r, "name"), Translation = EntityStore.Value(r, "translation") }));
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
