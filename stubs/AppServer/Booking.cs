// Stand-in for the application server's booking time search: the dentist/chair matrix
// (GetDentistChairMatrix) and the free-time search (FindAvailableTime), both computed from the
// stored availability and booking records, and the care API's booking calls (PostTandBooking,
// PutTandBooking, GetSiblingsBookings), which store and read the same booking records.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Web.Script.Serialization;
using System.Xml.Linq;

namespace AppServer
{
    public class Booking
    {
        public const string STORE_AVAILABILITY = "availability";
        public const string STORE_BOOKING = "booking";
        public const string TAG_TIME_SLOT = "timeSlot";
        public const string DATE_TIME_FORMAT = "yyyy-MM-dd HH:mm:ss.fff";

        /// <summary>Days searched ahead for free time.</summary>
        public const int SEARCH_DAYS = 366;

        private readonly Stores stores;

        public Booking(Stores stores)
        {
            this.stores = stores;
        }

        /// <summary>
        /// One timeSlot per stored availability and day from startTime over length minutes, for the
        /// sent dentistId, chairId or chairIds (an availability's day of week 1-7 = Sunday-Saturday,
        /// 0 any day; period 1 even, 2 odd ISO weeks, 0 or 3 every week).
        /// </summary>
        public List<XElement> Matrix(XElement criteria)
        {
            DateTime start = Date(criteria, "startTime") ?? DateTime.Today;
            int minutes = Number(criteria, "length") ?? 24 * 60;
            return Slots(criteria, start.Date, start.AddMinutes(minutes)).ToList();
        }

        /// <summary>
        /// Up to count slots of length minutes, from startTime on, that lie inside an availability
        /// of the sent chair/dentist and overlap no stored booking of that chair (or dentist): each
        /// free gap holds as many back-to-back slots as fit in it.
        /// </summary>
        public List<XElement> AvailableTime(XElement criteria)
        {
            DateTime from = Date(criteria, "startTime") ?? DateTime.Now;
            int length = Number(criteria, "length") ?? 0;
            int count = Number(criteria, "count") ?? 1;
            List<XElement> found = new List<XElement>();
            if (length <= 0)
            {
                return found;
            }
            foreach (XElement slot in Slots(criteria, from.Date, from.Date.AddDays(SEARCH_DAYS)).OrderBy(s => Date(s, "startTime")))
            {
                DateTime slotStart = Date(slot, "startTime").Value;
                DateTime slotEnd = slotStart.AddMinutes(Number(slot, "length").Value);
                DateTime begin = slotStart < from ? from : slotStart;
                int chairId = Number(slot, "chairId") ?? 0;
                int dentistId = Number(slot, "dentistId") ?? 0;
                foreach (Tuple<DateTime, DateTime> busy in Bookings(chairId, dentistId, slotStart, slotEnd))
                {
                    Fill(found, count, ref begin, busy.Item1, length, chairId, dentistId);
                    if (busy.Item2 > begin)
                    {
                        begin = busy.Item2;
                    }
                }
                Fill(found, count, ref begin, slotEnd, length, chairId, dentistId);
                if (found.Count >= count)
                {
                    break;
                }
            }
            return found;
        }

        /// <summary>Adds back-to-back slots of length minutes from begin on that end by end, up to count in all.</summary>
        private static void Fill(List<XElement> found, int count, ref DateTime begin, DateTime end, int length, int chairId, int dentistId)
        {
            while (found.Count < count && begin.AddMinutes(length) <= end)
            {
                found.Add(TimeSlot(begin, length, chairId, dentistId));
                begin = begin.AddMinutes(length);
            }
        }

        private IEnumerable<XElement> Slots(XElement criteria, DateTime from, DateTime to)
        {
            int? dentistId = Number(criteria, "dentistId");
            int? chairId = Number(criteria, "chairId");
            List<int> chairIds = ((string)criteria.Element("chairIds") ?? "").Split(',')
                .Select(s => s.Trim()).Where(s => s.Length > 0).Select(s => int.Parse(s, CultureInfo.InvariantCulture)).ToList();
            List<XElement> availabilities = stores[STORE_AVAILABILITY].Records
                .Where(a => (!dentistId.HasValue || dentistId <= 0 || Number(a, "dentistId") == dentistId)
                    && (!chairId.HasValue || chairId <= 0 || Number(a, "chairId") == chairId)
                    && (chairIds.Count == 0 || chairIds.Contains(Number(a, "chairId") ?? 0)))
                .ToList();
            for (DateTime day = from.Date; day < to; day = day.AddDays(1))
            {
                foreach (XElement a in availabilities)
                {
                    if (!Covers(a, day))
                    {
                        continue;
                    }
                    DateTime begin = day + Date(a, "startTime").Value.TimeOfDay;
                    DateTime end = day + Date(a, "endTime").Value.TimeOfDay;
                    if (end > begin)
                    {
                        yield return TimeSlot(begin, (int)(end - begin).TotalMinutes, Number(a, "chairId") ?? 0, Number(a, "dentistId") ?? 0);
                    }
                }
            }
        }

        private static bool Covers(XElement availability, DateTime day)
        {
            DateTime? validFrom = Date(availability, "validFrom");
            DateTime? validTo = Date(availability, "validTo");
            int dayOfWeek = Number(availability, "dayOfWeek") ?? 0;
            int period = Number(availability, "period") ?? 0;
            if (!Date(availability, "startTime").HasValue || !Date(availability, "endTime").HasValue
                || (validFrom.HasValue && day < validFrom.Value.Date) || (validTo.HasValue && day > validTo.Value.Date)
                || (dayOfWeek != 0 && (int)day.DayOfWeek + 1 != dayOfWeek))
            {
                return false;
            }
            if (period == 1 || period == 2)
            {
                int week = new GregorianCalendar().GetWeekOfYear(day, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday);
                return week % 2 + 1 == period;
            }
            return true;
        }

        /// <summary>
        /// Start and end of the stored bookings that use the chair (or, without one, the dentist)
        /// and overlap the given time, earliest first; a cancelled booking (status 700 by the
        /// patient, 800 by the clinic) leaves its time free.
        /// </summary>
        private IEnumerable<Tuple<DateTime, DateTime>> Bookings(int chairId, int dentistId, DateTime from, DateTime to)
        {
            return stores[STORE_BOOKING].Records
                .Where(b => Number(b, "status") != 700 && Number(b, "status") != 800)
                .Where(b => chairId > 0
                    ? ((string)b.Element("chairIds") ?? "").Split(',').Any(c => c.Trim() == chairId.ToString(CultureInfo.InvariantCulture))
                    : Number(b, "primaryDentistId") == dentistId)
                .Select(b => Tuple.Create(Date(b, "startTime"), Date(b, "endTime")))
                .Where(t => t.Item1.HasValue && t.Item2.HasValue && t.Item1.Value < to && t.Item2.Value > from)
                .Select(t => Tuple.Create(t.Item1.Value, t.Item2.Value))
                .OrderBy(t => t.Item1);
        }

        /// <summary>
        /// The care API's GetSiblingsBookings: the coming stored bookings of the patient's siblings
        /// (other patients with a patientFamilyMember of the same first name, last name and street
        /// address as one of the patient's), as the JSON list of SiblingBooking the client reads.
        /// </summary>
        public string SiblingsBookings(int patientId)
        {
            Func<XElement, string> person = f => string.Join("|", new[] { "firstName", "lastName", "streetAddress" }.Select(n => (EntityStore.Value(f, n) ?? "").Trim().ToLowerInvariant()));
            List<XElement> members = stores["patientFamilyMember"].Records;
            HashSet<string> parents = new HashSet<string>(members.Where(f => Number(f, "patientId") == patientId).Select(person));
            HashSet<int> siblings = new HashSet<int>(members
                .Where(f => Number(f, "patientId").HasValue && Number(f, "patientId") != patientId && parents.Contains(person(f)))
                .Select(f => Number(f, "patientId").Value));
            List<string> rows = new List<string>();
            foreach (XElement b in stores[STORE_BOOKING].Records.Where(b => siblings.Contains(Number(b, "patientId") ?? 0) && Date(b, "startTime") >= DateTime.Today).OrderBy(b => Date(b, "startTime")))
            {
                XElement patient = stores["patient"].Records.FirstOrDefault(p => Number(p, "patientId") == Number(b, "patientId"));
                rows.Add("{" + string.Join(",", new[]
                {
                    Json("BookingId", (Number(b, "bookingId") ?? 0).ToString(CultureInfo.InvariantCulture), false),
                    Json("BookingStatus", EntityStore.Value(b, "status")),
                    Json("BookingType", NameOf("bookingType", "bookingTypeId", Number(b, "bookingTypeId"), "description")),
                    Json("Clinic", NameOf("clinic", "clinicId", Number(b, "clientClinicId"), "name")),
                    Json("Dentist", NameOf("dentist", "dentistId", Number(b, "primaryDentistId"), "name")),
                    Json("StartTime", Date(b, "startTime").Value.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)),
                    Json("EndTime", (Date(b, "endTime") ?? Date(b, "startTime")).Value.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)),
                    Json("RiskProfile", patient != null ? EntityStore.Value(patient, "riskProfile") : null),
                    Json("SiblingCpr", patient != null ? EntityStore.Value(patient, "cpr") : null),
                    Json("SiblingName", patient != null ? (EntityStore.Value(patient, "firstName") + " " + EntityStore.Value(patient, "lastName")).Trim() : null),
                    Json("SiblingsBookingId", EntityStore.Value(b, "siblingsBookingId"))
                }) + "}");
            }
            return "[" + string.Join(",", rows) + "]";
        }

        /// <summary>
        /// The care API's PostTandBooking ({"tandBooking":{...}}): stores the booking under the
        /// next bookingId and answers a TandBookingPostResult.
        /// </summary>
        public string PostTandBooking(string json, string userDentistId)
        {
            XElement record = BookingRecord(json, null);
            // Fields the server keeps itself: no notification has failed yet, no address protection
            // and one participant, the booking's patient (as CreateBooking gives), who made the
            // booking and when (the calling user's dentistId).
            string now = DateTime.Now.ToString(DATE_TIME_FORMAT, CultureInfo.InvariantCulture);
            record.Add(new XElement("notificationError", "0"), new XElement("entityAddressProtection", "0"), new XElement("nrOfParticipants", "1"), new XElement("documentedBy", userDentistId), new XElement("lastModifiedByUserId", userDentistId),
                new XElement("createdDateTime", now), new XElement("lastModifiedDateTime", now));
            AddPatient(record);
            EntityStore store = stores[STORE_BOOKING];
            store.AssignKeys(BOOKING_KEYS, record);
            record = store.Put(BOOKING_KEYS, record);
            store.Save();
            return "{\"Succeeded\":true,\"ErrorMessage\":null,\"Booking\":" + BookingJson(record) + ",\"NewSiblingBookings\":[]}";
        }

        /// <summary>
        /// The care API's PutTandBooking: merges the sent fields into the stored booking with the
        /// sent Id and answers a TandBookingPutResult; an unknown Id fails.
        /// </summary>
        public string PutTandBooking(string json, string userDentistId)
        {
            EntityStore store = stores[STORE_BOOKING];
            XElement sent = BookingRecord(json, null);
            XElement stored = store.FindByKey(BOOKING_KEYS, sent);
            if (stored == null)
            {
                return "{\"Succeeded\":false,\"ErrorMessage\":\"Booking " + EntityStore.Value(sent, "bookingId") + " not found\",\"UpdatedBooking\":null}";
            }
            sent.Add(new XElement("lastModifiedDateTime", DateTime.Now.ToString(DATE_TIME_FORMAT, CultureInfo.InvariantCulture)),
                new XElement("lastModifiedByUserId", userDentistId));
            AddPatient(sent);
            EntityStore.Merge(stored, sent);
            store.Save();
            return "{\"Succeeded\":true,\"ErrorMessage\":null,\"UpdatedBooking\":" + BookingJson(stored) + "}";
        }

        /// <summary>
        /// The patient's name and CPR, which the server's booking rows carry (patientName,
        /// patientCpr), taken from the stored patient of the booking's patientId.
        /// </summary>
        private void AddPatient(XElement record)
        {
            XElement patient = stores["patient"].Records.FirstOrDefault(p => Number(p, "patientId") != null && Number(p, "patientId") == Number(record, "patientId"));
            if (patient != null)
            {
                record.Add(new XElement("patientName", (EntityStore.Value(patient, "firstName") + " " + EntityStore.Value(patient, "lastName")).Trim()),
                    new XElement("patientCpr", EntityStore.Value(patient, "cpr")));
            }
        }

        /// <summary>
        /// The care API's PostReservations ({"timeSlotCriteria":{...}}): the free times of
        /// AvailableTime for the sent StartDate (not before now), Duration, Count, DentistId,
        /// ChairId/ChairIds, as the JSON list of AvailableTime the client reads.
        /// </summary>
        public string PostReservations(string json)
        {
            Dictionary<string, object> sent = new JavaScriptSerializer().DeserializeObject(json) as Dictionary<string, object>;
            Dictionary<string, object> c = (sent != null && sent.ContainsKey("timeSlotCriteria") ? sent["timeSlotCriteria"] as Dictionary<string, object> : sent) ?? new Dictionary<string, object>();
            Func<string, string> text = name => c.ContainsKey(name) && c[name] != null ? Convert.ToString(c[name], CultureInfo.InvariantCulture) : null;
            DateTime start = text("StartDate") != null && DateTime.TryParse(text("StartDate"), CultureInfo.InvariantCulture, DateTimeStyles.None, out DateTime d) ? d : DateTime.Now;
            XElement criteria = new XElement("timeSlotCriteria",
                new XElement("startTime", (start < DateTime.Now ? DateTime.Now : start).ToString(DATE_TIME_FORMAT, CultureInfo.InvariantCulture)),
                new XElement("length", text("Duration")), new XElement("count", text("Count")),
                new XElement("dentistId", text("DentistId")), new XElement("chairId", text("ChairId")),
                new XElement("chairIds", c.ContainsKey("ChairIds") && c["ChairIds"] is object[] ids ? string.Join(",", ids) : ""));
            return "[" + string.Join(",", AvailableTime(criteria).Select(s => "{\"TimeSlot\":{" + Json("StartTime", Date(s, "startTime").Value.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture))
                + "," + Json("Length", EntityStore.Value(s, "length"), false) + "},\"Dentist\":{" + Json("DentistId", EntityStore.Value(s, "dentistId"), false) + "," + Json("Name", NameOf("dentist", "dentistId", Number(s, "dentistId"), "name"))
                + "},\"Chair\":{" + Json("ChairId", EntityStore.Value(s, "chairId"), false) + "," + Json("Name", NameOf("chair", "chairId", Number(s, "chairId"), "name")) + "}}")) + "]";
        }

        private static readonly string[] BOOKING_KEYS = { "bookingId" };

        /// <summary>
        /// A booking record (the fields of 022's BookingObject) made of the sent TandBooking, with
        /// the first of its chairs as its primary district, as CreateBooking and SaveBooking store it.
        /// </summary>
        private static XElement BookingRecord(string json, XElement into)
        {
            Dictionary<string, object> sent = new JavaScriptSerializer().DeserializeObject(json) as Dictionary<string, object>;
            Dictionary<string, object> b = sent != null && sent.ContainsKey("tandBooking") ? sent["tandBooking"] as Dictionary<string, object> : sent;
            b = b ?? new Dictionary<string, object>();
            Func<string, string> text = name => b.ContainsKey(name) && b[name] != null ? Convert.ToString(b[name], CultureInfo.InvariantCulture) : null;
            Func<string, string> time = name => text(name) != null && DateTime.TryParse(text(name), CultureInfo.InvariantCulture, DateTimeStyles.None, out DateTime d) ? d.ToString(DATE_TIME_FORMAT, CultureInfo.InvariantCulture) : null;
            Func<string, string> list = name => b.ContainsKey(name) && b[name] is object[] values ? string.Join(",", values.Select(v => Convert.ToString(v, CultureInfo.InvariantCulture))) : null;
            Func<string, string> flag = name => text(name) == null ? null : (string.Equals(text(name), "True", StringComparison.OrdinalIgnoreCase) ? "1" : "0");
            XElement record = into ?? new XElement(STORE_BOOKING);
            string id = text("Id");
            foreach (KeyValuePair<string, string> field in new Dictionary<string, string>
            {
                { "bookingId", id == "0" ? null : id },
                { "startTime", time("StartTime") }, { "endTime", time("EndTime") }, { "meetingTime", time("MeetingTime") },
                { "status", text("Status") }, { "bookingTypeId", text("BookingTypeId") }, { "notes", text("Notes") },
                { "patientId", text("PatientId") }, { "bookingText", text("BookingText") },
                { "primaryDentistId", text("PrimaryDentistId") }, { "emergency", flag("Emergency") },
                { "chairIds", list("ChairIds") }, { "primaryDistrictId", list("ChairIds")?.Split(',')[0] }, { "otherDentistIds", list("OtherDentistIds") },
                { "notificationMedia", text("NotificationMedia") }, { "siblingsBookingId", text("SiblingsBookingId") },
                { "patientResponse", text("PatientResponse") }, { "requestHealthSchema", flag("RequestHealthSchema") }
            })
            {
                if (field.Value != null || field.Key == "bookingId")
                {
                    record.Add(new XElement(field.Key, field.Value));
                }
            }
            return record;
        }

        private static string BookingJson(XElement record)
        {
            return "{" + string.Join(",", new[]
            {
                Json("Id", (Number(record, "bookingId") ?? 0).ToString(CultureInfo.InvariantCulture), false),
                Json("PatientId", (Number(record, "patientId") ?? 0).ToString(CultureInfo.InvariantCulture), false),
                Json("Warnings", EntityStore.Value(record, "warnings"))
            }) + "}";
        }

        private string NameOf(string store, string keyField, int? key, string nameField)
        {
            XElement record = key.HasValue ? stores[store].Records.FirstOrDefault(r => Number(r, keyField) == key) : null;
            return record != null ? EntityStore.Value(record, nameField) : null;
        }

        private static string Json(string name, string value, bool quoted = true)
        {
            if (value == null)
            {
                return "\"" + name + "\":null";
            }
            return "\"" + name + "\":" + (quoted ? "\"" + value.Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"" : value);
        }

        private static XElement TimeSlot(DateTime start, int length, int chairId, int dentistId)
        {
            return new XElement(TAG_TIME_SLOT,
                new XElement("startTime", start.ToString(DATE_TIME_FORMAT, CultureInfo.InvariantCulture)),
                new XElement("length", length),
                new XElement("chairId", chairId),
                new XElement("dentistId", dentistId));
        }

        private static DateTime? Date(XElement record, string field)
        {
            string value = EntityStore.Value(record, field);
            return !string.IsNullOrEmpty(value) && Matcher.TryDate(value, out DateTime date) ? date : (DateTime?)null;
        }

        private static int? Number(XElement record, string field)
        {
            string value = EntityStore.Value(record, field);
            return !string.IsNullOrEmpty(value) && Matcher.TryNumber(value, out decimal number) ? (int)number : (int?)null;
        }
    }
}
