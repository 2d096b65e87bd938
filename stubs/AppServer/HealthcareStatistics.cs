// Stand-in for the application server's activity statistics (023's F1504: GetChildStatistics with the
// stored procedures sp_Healthcare01 to sp_Healthcare30): each procedure's figures, counted from the
// stored children, their activities (bookings) and visit schemas (journal entries), and the
// activities of groups, institutions and classes. README.md lists each procedure's definition.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public static class HealthcareStatistics
    {
        public const string PROCEDURE_PREFIX = "sp_Healthcare";
        public const int PROCEDURES = 30;

        // The activity types the client names by id (023 ActivityObject.BookingType, ExportSchema).
        private const string TYPE_HOME_VISIT = "600000001";
        private const string TYPE_CONSULTATION = "600000002";
        private const string TYPE_OWN_EFFORT = "600000006";
        private const string TYPE_REFERRED_TO_OTHER = "600000007";
        private const string TYPE_CROSS_GROUP = "600000008";
        private static readonly string[] TYPES_REFERRAL = { TYPE_OWN_EFFORT, TYPE_REFERRED_TO_OTHER, TYPE_CROSS_GROUP };

        // 022 BookingObject's statuses: carried out (Mødt) and need (Behov).
        private const int STATUS_ARRIVED = 500;
        private const int STATUS_NEEDED = 100;

        // The intervention code of each visit schema's journal entry (023's schema business managers).
        private const string SCHEMA_BOEL = "AUX30047";
        private const string SCHEMA_PREGNANCY = "AUX30048";
        private const string SCHEMA_MATERNITY = "AUX30064";
        private static readonly string[] SCHEMAS_SCHOOL_CONVERSATION = { "AUX30055", "AUX30057" };

        // 022 EntityType: the master and slave types of an entityRelation.
        private const string ENTITY_CHILD = "1";
        private const string ENTITY_PARENT = "2";
        private const string ENTITY_CLASS = "3";
        private const string ENTITY_GROUP = "5";

        private const int SCHOOL_AGE_FROM = 7;
        private const int SCHOOL_AGE_TO = 16;

        private static readonly string[] Ages = { "0-årige", "1-årige", "2-årige", "3-årige", "4-årige", "5-årige", "6-årige" };
        private static readonly string[] Levels = { "Bh.kl.", "1.kl.", "2.kl.", "3.kl.", "4.kl.", "5.kl.", "6.kl.", "7.kl.", "8.kl.", "9.kl.", "10.kl.", "Uden klassetrin" };
        private static readonly string[] GroupKinds = { "Vordende forældre", "Mødregruppe", "Fædregruppe", "Forældregruppe", "Specialgruppe" };
        private static readonly string[] MeetingKinds = { "Vordende forældre", "Åbent hus", "Andre initiativer overfor familier" };
        private static readonly string[] Places = { "Dagpleje", "Daginstitutioner", "Skoler" };
        private static readonly string[] AssistKinds = { "Konsulent: sundhed og trivsel", "Konsulent: hygiejne", "Konsulent: konkret rådgivning børn", "Sundhedspædagogisk aktivitet" };

        /// <summary>
        /// The procedure's number (1-30) when the name is one of sp_Healthcare01 to sp_Healthcare30, else 0.
        /// </summary>
        public static int Number(string storedProcedure)
        {
            if (storedProcedure == null || !storedProcedure.StartsWith(PROCEDURE_PREFIX, StringComparison.Ordinal)
                || !int.TryParse(storedProcedure.Substring(PROCEDURE_PREFIX.Length), NumberStyles.None, CultureInfo.InvariantCulture, out int number))
            {
                return 0;
            }
            return number >= 1 && number <= PROCEDURES ? number : 0;
        }

        /// <summary>
        /// The procedure's answer as the client reads it: two childStatisticResult columns, the row
        /// labels (name = the figure's title) and the figures (name "Antal"), one row each.
        /// </summary>
        public static List<XElement> Answer(Stores stores, XElement criteria, int procedure)
        {
            Selection s = new Selection(stores, criteria);
            switch (procedure)
            {
                case 1: return Result("Graviditetsbesøg", new[] { "Graviditetsbesøg" }, new[] { s.PregnancyVisits() });
                case 2: return Result("Hjemmebesøg", Ages, s.ByAge(s.Activities(TYPE_HOME_VISIT, STATUS_ARRIVED)));
                case 3: return Result("Yderligere indsats", Ages, s.ByAge(s.ChildrenReferred(), true));
                case 4: return Result("Sundhedsplejerskens egen indsats", Ages, s.ByAge(s.Activities(TYPE_OWN_EFFORT, STATUS_ARRIVED)));
                case 5: return Result("Henvisning til andre", Ages, s.ByAge(s.Activities(TYPE_REFERRED_TO_OTHER, STATUS_ARRIVED)));
                case 6: return Result("Tværfaglige grupper", Ages, s.ByAge(s.Activities(TYPE_CROSS_GROUP, STATUS_ARRIVED)));
                case 7: return Result("Ét eller ingen besøg i første leveår", new[] { "Børn" }, new[] { s.OneOrNoVisit() });
                case 8: return Result("Ikke foretaget BOEL-test", new[] { "Børn" }, new[] { s.WithoutBoel() });
                case 9: return Result("Samtale / u.søgelse", Levels, s.ByLevel(s.Schemas(SCHEMAS_SCHOOL_CONVERSATION)));
                case 10: return Result("Yderligere indsats", Levels, s.ByLevel(s.ChildrenReferred(), true));
                case 11: return Result("Sundhedsplejerskens egen indsats", Levels, s.ByLevel(s.Activities(TYPE_OWN_EFFORT, STATUS_ARRIVED)));
                case 12: return Result("Henvisning til andre", Levels, s.ByLevel(s.Activities(TYPE_REFERRED_TO_OTHER, STATUS_ARRIVED)));
                case 13: return Result("Tværfaglige grupper", Levels, s.ByLevel(s.Activities(TYPE_CROSS_GROUP, STATUS_ARRIVED)));
                case 14: return Result("Grupper påbegyndt", GroupKinds, s.GroupsStarted());
                case 15: return Result("Deltagende voksne", GroupKinds, s.GroupParticipants());
                case 16: return Result("Møder", GroupKinds, s.GroupMeetings());
                case 17: return Result("Aftalte arrangementer/møder", MeetingKinds, s.OtherMeetings(false));
                case 18: return Result("Fremmødte voksne", MeetingKinds, s.OtherMeetings(true));
                case 19: return Result("Rutinemæssige besøg", Places, Enumerable.Range(0, Places.Length).Select(p => s.Assist(p)[AssistKinds.Length]).ToArray());
                case 20: return Result(Places[0], AssistKinds, s.Assist(0).Take(AssistKinds.Length).ToArray());
                case 21: return Result(Places[1], AssistKinds, s.Assist(1).Take(AssistKinds.Length).ToArray());
                case 22: return Result(Places[2], AssistKinds, s.Assist(2).Take(AssistKinds.Length).ToArray());
                case 26: return Result("Hjemmebesøg behov", Ages, s.ByAge(s.Activities(TYPE_HOME_VISIT, STATUS_NEEDED)));
                case 27: return Result("Samtale / u.søgelse behov", Levels, s.ByLevel(s.Activities(null, STATUS_NEEDED)));
                case 28: return Result("Konsultationer", Ages, s.ByAge(s.Activities(TYPE_CONSULTATION, STATUS_ARRIVED)));
                case 29: return Result("Konsultationer", Levels, s.ByLevel(s.Activities(TYPE_CONSULTATION, STATUS_ARRIVED)));
                case 30: return Result("Barsel / Tidligtbesøg", Ages, s.ByAge(s.Schemas(new[] { SCHEMA_MATERNITY })));
                default:
                    // 23-25: the client reads four figures (Sp23Data0-3, …) that no label or name
                    // says anything of, so there is nothing to count.
                    return Result("Data", new[] { "Data0", "Data1", "Data2", "Data3" }, new int[4]);
            }
        }

        private static List<XElement> Result(string title, string[] labels, int[] figures)
        {
            return new List<XElement>
            {
                new XElement("childStatisticResult", new XElement("name", title), new XElement("data", string.Join(",", labels))),
                new XElement("childStatisticResult", new XElement("name", "Antal"), new XElement("data", string.Join(",", figures.Select(f => f.ToString(CultureInfo.InvariantCulture)))))
            };
        }

        /// <summary>
        /// A child of the selection and a date of its (an activity's start, a schema's documentation).
        /// </summary>
        private struct Event
        {
            public XElement Child;
            public DateTime Date;
        }

        /// <summary>
        /// What the criteria ask for: the children (as the local statistics find them), the period and
        /// the nurse, with the stored records the figures are counted from.
        /// </summary>
        private class Selection
        {
            private readonly Stores stores;
            private readonly List<XElement> children;
            private readonly DateTime? from;
            private readonly DateTime? to;
            private readonly string nurse;

            public Selection(Stores stores, XElement criteria)
            {
                this.stores = stores;
                HashSet<string> ids = new HashSet<string>(StatChildren.Find(stores, criteria).Select(c => EntityStore.Value(c, "childId")));
                children = stores["child"].Records.Where(c => ids.Contains(EntityStore.Value(c, "childId")) && Birth(c) != null).ToList();
                from = Date(EntityStore.Value(criteria, "birthDayIntervalFrom"));
                to = Date(EntityStore.Value(criteria, "birthDayIntervalTo"));
                nurse = EntityStore.Value(criteria, "healthcarePerson");
                nurse = string.IsNullOrEmpty(nurse) ? null : nurse;
            }

            private static DateTime? Date(string text)
            {
                return text != null && Matcher.TryDate(text, out DateTime date) ? date : (DateTime?)null;
            }

            private static DateTime? Birth(XElement child)
            {
                return Date(EntityStore.Value(child, "birthDay"));
            }

            private static int Age(XElement child, DateTime date)
            {
                DateTime birth = Birth(child).Value.Date;
                int age = date.Year - birth.Year;
                return date.Date < birth.AddYears(age) ? age - 1 : age;
            }

            private static int Status(XElement booking)
            {
                return int.TryParse(EntityStore.Value(booking, "status"), NumberStyles.Integer, CultureInfo.InvariantCulture, out int status) ? status : -1;
            }

            private IEnumerable<XElement> BookingsOf(string entityId)
            {
                return stores[Booking.STORE_BOOKING].Records.Where(b => Matcher.SameValue(EntityStore.Value(b, "patientId") ?? "", entityId ?? "") && Date(EntityStore.Value(b, "startTime")) != null);
            }

            /// <summary>
            /// The activities of the selected children of the type (any where null) and status.
            /// </summary>
            public List<Event> Activities(string type, int status)
            {
                return children.SelectMany(c => BookingsOf(EntityStore.Value(c, "childId"))
                    .Where(b => (type == null || EntityStore.Value(b, "bookingTypeId") == type) && Status(b) == status)
                    .Select(b => new Event { Child = c, Date = Date(EntityStore.Value(b, "startTime")).Value })).ToList();
            }

            /// <summary>
            /// The visit schemas (journal entries of the intervention codes) of the selected children,
            /// dated when they were documented.
            /// </summary>
            public List<Event> Schemas(string[] codes)
            {
                return children.SelectMany(c => stores["journalEntry"].Records
                    .Where(e => EntityStore.Value(e, "patientId") == EntityStore.Value(c, "childId") && codes.Contains(EntityStore.Value(e, "interventKlassId"))
                        && Date(EntityStore.Value(e, "interventStatusDokumenteret")) != null)
                    .Select(e => new Event { Child = c, Date = Date(EntityStore.Value(e, "interventStatusDokumenteret")).Value })).ToList();
            }

            /// <summary>
            /// The selected children's carried-out referrals (to own effort, to others, to a
            /// cross-disciplinary group); ByAge and ByLevel given perChild count each child once per row.
            /// </summary>
            public List<Event> ChildrenReferred()
            {
                return TYPES_REFERRAL.SelectMany(t => Activities(t, STATUS_ARRIVED)).ToList();
            }

            /// <summary>
            /// Events per age at the date, 0-6 (perChild: children with such events).
            /// </summary>
            public int[] ByAge(List<Event> events, bool perChild = false)
            {
                return Count(events, e => e.Date >= Birth(e.Child).Value && Age(e.Child, e.Date) <= 6 ? Age(e.Child, e.Date) : -1, Ages.Length, perChild);
            }

            /// <summary>
            /// Events of children aged 7-16 at the date, per class level of the child's class
            /// (0 = Bh.kl., 1-10, else or no class "Uden klassetrin"; perChild: children with such events).
            /// </summary>
            public int[] ByLevel(List<Event> events, bool perChild = false)
            {
                return Count(events, e => Age(e.Child, e.Date) >= SCHOOL_AGE_FROM && Age(e.Child, e.Date) <= SCHOOL_AGE_TO ? Level(e.Child) : -1, Levels.Length, perChild);
            }

            private static int[] Count(List<Event> events, Func<Event, int> row, int rows, bool perChild)
            {
                int[] counts = new int[rows];
                HashSet<string> counted = new HashSet<string>();
                foreach (Event e in events)
                {
                    int r = row(e);
                    if (r >= 0 && r < rows && (!perChild || counted.Add(EntityStore.Value(e.Child, "childId") + "/" + r)))
                    {
                        counts[r]++;
                    }
                }
                return counts;
            }

            /// <summary>
            /// The pregnancy visit schemas stored for the parents of the selected children (parents
            /// whose children list names one of them).
            /// </summary>
            public int PregnancyVisits()
            {
                HashSet<string> ids = new HashSet<string>(children.Select(c => EntityStore.Value(c, "childId")));
                HashSet<string> parents = new HashSet<string>(stores["parent"].Records
                    .Where(p => p.Element("children")?.Elements().Any(r => ids.Contains(EntityStore.Value(r, "childId"))) == true)
                    .Select(p => EntityStore.Value(p, "parentId")));
                return stores["journalEntry"].Records.Count(e => EntityStore.Value(e, "interventKlassId") == SCHEMA_PREGNANCY && parents.Contains(EntityStore.Value(e, "patientId")));
            }

            /// <summary>
            /// The selected children whose first year is registered (the month of their first
            /// birthday has ended).
            /// </summary>
            private IEnumerable<XElement> OneYearOld()
            {
                DateTime today = DateTime.Today;
                return children.Where(c =>
                {
                    DateTime birthday = Birth(c).Value.Date.AddYears(1);
                    return new DateTime(birthday.Year, birthday.Month, 1).AddMonths(1) <= today;
                });
            }

            /// <summary>
            /// Of OneYearOld, those with at most one carried-out home visit before their first birthday.
            /// </summary>
            public int OneOrNoVisit()
            {
                List<Event> visits = Activities(TYPE_HOME_VISIT, STATUS_ARRIVED);
                return OneYearOld().Count(c => visits.Count(v => v.Child == c && v.Date >= Birth(c).Value.Date && v.Date < Birth(c).Value.Date.AddYears(1)) <= 1);
            }

            /// <summary>
            /// Of OneYearOld, those with no BOEL test schema.
            /// </summary>
            public int WithoutBoel()
            {
                List<Event> tests = Schemas(new[] { SCHEMA_BOEL });
                return OneYearOld().Count(c => !tests.Any(t => t.Child == c));
            }

            /// <summary>
            /// A carried-out activity of the period (from its start) and of the nurse (its primary or
            /// other specialist), each where given.
            /// </summary>
            private bool Counted(XElement booking)
            {
                DateTime start = Date(EntityStore.Value(booking, "startTime")).Value;
                return Status(booking) == STATUS_ARRIVED && (from == null || start >= from) && (to == null || start <= to)
                    && (nurse == null || EntityStore.Value(booking, "primaryDentistId") == nurse
                        || (EntityStore.Value(booking, "otherDentistIds") ?? "").Split(',').Any(d => d.Trim() == nurse));
            }

            /// <summary>
            /// The stored groups of each kind (GroupKinds), told by the text of their groupType keyword item.
            /// </summary>
            private List<XElement>[] GroupsByKind()
            {
                return GroupKinds.Select(k => stores["group"].Records
                    .Where(g => string.Equals(KeywordText("groupType", EntityStore.Value(g, "groupType")), k, StringComparison.OrdinalIgnoreCase)).ToList()).ToArray();
            }

            /// <summary>
            /// Groups of each kind whose first carried-out activity is a counted one.
            /// </summary>
            public int[] GroupsStarted()
            {
                return GroupsByKind().Select(groups => groups.Count(g =>
                {
                    XElement first = BookingsOf(EntityStore.Value(g, "groupId")).Where(b => Status(b) == STATUS_ARRIVED)
                        .OrderBy(b => Date(EntityStore.Value(b, "startTime")).Value).FirstOrDefault();
                    return first != null && Counted(first);
                })).ToArray();
            }

            /// <summary>
            /// The parents related to the groups of each kind that have a counted activity.
            /// </summary>
            public int[] GroupParticipants()
            {
                return GroupsByKind().Select(groups => groups.Where(g => BookingsOf(EntityStore.Value(g, "groupId")).Any(Counted))
                    .Sum(g => stores["entityRelation"].Records.Count(r => EntityStore.Value(r, "masterType") == ENTITY_GROUP
                        && EntityStore.Value(r, "masterId") == EntityStore.Value(g, "groupId") && EntityStore.Value(r, "slaveType") == ENTITY_PARENT))).ToArray();
            }

            /// <summary>
            /// The counted activities of the groups of each kind.
            /// </summary>
            public int[] GroupMeetings()
            {
                return GroupsByKind().Select(groups => groups.Sum(g => BookingsOf(EntityStore.Value(g, "groupId")).Count(Counted))).ToArray();
            }

            /// <summary>
            /// Per MeetingKinds, the counted activities whose activity type is described by it: the
            /// events (their distinct start times), or the parents they were booked for (participants).
            /// </summary>
            public int[] OtherMeetings(bool participants)
            {
                return MeetingKinds.Select(k =>
                {
                    List<XElement> meetings = stores[Booking.STORE_BOOKING].Records
                        .Where(b => Date(EntityStore.Value(b, "startTime")) != null && Counted(b) && SameText(TypeDescription(b), k)).ToList();
                    return participants
                        ? meetings.Select(b => EntityStore.Value(b, "patientId")).Where(id => stores["parent"].Records.Any(p => EntityStore.Value(p, "parentId") == id)).Distinct().Count()
                        : meetings.Select(b => EntityStore.Value(b, "startTime")).Distinct().Count();
                }).ToArray();
            }

            /// <summary>
            /// The counted activities booked for the place (0 day care: institutions of type
            /// "Dagpleje", 1 day-care institutions: the other institutions, 2 schools: institutions of
            /// type "Skole" and classes) per AssistKinds by their activity type's description, and last
            /// the others (routine visits).
            /// </summary>
            public int[] Assist(int place)
            {
                HashSet<string> ids = new HashSet<string>(stores["institution"].Records
                    .Where(i => PlaceOf(KeywordText("institutionType", EntityStore.Value(i, "type"))) == place).Select(i => EntityStore.Value(i, "institutionId")));
                if (place == 2)
                {
                    ids.UnionWith(stores["class"].Records.Select(c => EntityStore.Value(c, "classId")));
                }
                int[] counts = new int[AssistKinds.Length + 1];
                foreach (XElement b in stores[Booking.STORE_BOOKING].Records.Where(b => ids.Contains(EntityStore.Value(b, "patientId")) && Date(EntityStore.Value(b, "startTime")) != null && Counted(b)))
                {
                    int kind = Array.FindIndex(AssistKinds, k => SameText(TypeDescription(b), k));
                    counts[kind >= 0 ? kind : AssistKinds.Length]++;
                }
                return counts;
            }

            private static int PlaceOf(string institutionType)
            {
                return SameText(institutionType, "Dagpleje") ? 0 : SameText(institutionType, "Skole") ? 2 : 1;
            }

            private string TypeDescription(XElement booking)
            {
                XElement type = stores["bookingType"].Records.FirstOrDefault(t => EntityStore.Value(t, "bookingTypeId") == EntityStore.Value(booking, "bookingTypeId"));
                return type != null ? EntityStore.Value(type, "description") : null;
            }

            /// <summary>
            /// The text of the keyword's item of the value (stored as items/item, or as the ";"
            /// lists that Create/SaveKeyword send), else null.
            /// </summary>
            private string KeywordText(string keywordId, string value)
            {
                XElement keyword = stores["keyword"].Records.FirstOrDefault(k => EntityStore.Value(k, "keywordId") == keywordId);
                if (keyword == null || value == null)
                {
                    return null;
                }
                if (keyword.Element("text") != null)
                {
                    string[] texts = keyword.Element("text").Value.Split(';');
                    int index = Array.FindIndex((EntityStore.Value(keyword, "value") ?? "").Split(';'), v => Matcher.SameValue(v, value));
                    return index >= 0 && index < texts.Length ? texts[index] : null;
                }
                XElement item = keyword.Element("items")?.Elements("item").FirstOrDefault(i => Matcher.SameValue(EntityStore.Value(i, "value") ?? "", value));
                return item != null ? EntityStore.Value(item, "text") : null;
            }

            /// <summary>
            /// The same text without regard to case and spaces ("Konsulent:hygiejne" = "Konsulent: hygiejne").
            /// </summary>
            private static bool SameText(string a, string b)
            {
                return a != null && b != null && string.Equals(a.Replace(" ", ""), b.Replace(" ", ""), StringComparison.OrdinalIgnoreCase);
            }

            private int Level(XElement child)
            {
                XElement relation = stores["entityRelation"].Records.FirstOrDefault(r => EntityStore.Value(r, "masterType") == ENTITY_CLASS
                    && EntityStore.Value(r, "slaveType") == ENTITY_CHILD && EntityStore.Value(r, "slaveId") == EntityStore.Value(child, "childId"));
                XElement schoolClass = relation == null ? null
                    : stores["class"].Records.FirstOrDefault(c => EntityStore.Value(c, "classId") == EntityStore.Value(relation, "masterId"));
                return schoolClass != null && int.TryParse(EntityStore.Value(schoolClass, "classLevel"), NumberStyles.Integer, CultureInfo.InvariantCulture, out int level)
                    && level >= 0 && level <= 10 ? level : Levels.Length - 1;
            }
        }
    }
}
