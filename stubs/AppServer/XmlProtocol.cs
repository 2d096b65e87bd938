// Stand-in for the application server: answers the XML requests of the clients' data layer
// (PrireRel.Data.XMLRequest) per the protocol in README.md.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Xml.Linq;

namespace AppServer
{
    public class XmlProtocol
    {
        public const string TAG_ENVELOPE = "LORVAFENEnvelope";
        public const string TAG_HEADER = "header";
        public const string TAG_BODY = "body";
        public const string TAG_COMMAND = "command";
        public const string TAG_TOKEN = "token";
        public const string TAG_CACHE_HEADERS = "cacheHeaders";
        public const string TAG_VALID_SINCE = "validSince";
        public const string TAG_REMOVED_IDS = "removedIds";

        public const string STORE_USER = "user";
        public const string STORE_DENTIST = "dentist";
        public const string STORE_LOCAL_DRUGS = "localDrugCatalogue";

        public const int FAULT_GENERAL = 1;
        public const int FAULT_UNKNOWN_COMMAND = 2;

        private readonly Stores stores;
        private readonly CommandTable table;
        private readonly Journal journal;
        private readonly Booking booking;
        private readonly MedComAddressImport addressImport;
        private readonly Dentists dentists;
        private readonly Dictionary<string, string> sessions = new Dictionary<string, string>();

        public XmlProtocol(Stores stores, CommandTable table)
        {
            this.stores = stores;
            this.table = table;
            journal = new Journal(stores);
            booking = new Booking(stores);
            addressImport = new MedComAddressImport(stores);
            dentists = new Dentists(stores);
        }

        /// <summary>
        /// Answers one request document; summary gets a short text for the log line.
        /// </summary>
        public string Handle(string requestXml, string userName, string password, out string summary)
        {
            string command = "?";
            try
            {
                XDocument request = XDocument.Parse(requestXml);
                command = request.Descendants(TAG_COMMAND).FirstOrDefault()?.Value.Trim() ?? "";
                XElement body = request.Descendants(TAG_BODY).FirstOrDefault() ?? new XElement(TAG_BODY);
                XElement reply = new XElement(TAG_BODY);

                CommandInfo info = table.Get(command, body);
                if (info == null)
                {
                    summary = command + " -> fault " + FAULT_UNKNOWN_COMMAND + " unknown command";
                    return Fault(command, FAULT_UNKNOWN_COMMAND, "Unknown command: " + command, "");
                }
                summary = command + " " + info.Op + (info.Entity != null ? " " + info.Entity : "");
                List<XElement> objects = Run(info, request, body, userName, password, reply);
                if (objects != null && info.Entity == "class")
                {
                    objects = objects.Select(WithNumberOfChildren).ToList();
                }
                if (objects != null && info.Entity == STORE_DENTIST)
                {
                    objects = objects.Select(dentists.WithClinicRelations).ToList();
                }
                if (objects != null && info.Entity == "child")
                {
                    objects = objects.Select(WithGeneralConsent).ToList();
                }
                if (objects != null && (info.Entity == "child" || info.Entity == "parent"))
                {
                    objects = objects.Select(r => Dkal.WithSubscriptions(stores, r)).ToList();
                }
                if (objects != null && info.Entity == "booking")
                {
                    objects = objects.Select(WithEntityType).ToList();
                }
                if (objects != null && info.Entity == "patient")
                {
                    objects = objects.Select(WithTowns).ToList();
                }
                if (objects != null && info.Entity == "patientEvent")
                {
                    objects = objects.Select(r => WithPerson(WithPatient(r, "entityId"))).ToList();
                }
                if (info.NoReply)
                {
                    reply.RemoveNodes();
                }
                else if (objects != null && objects.Count > 0)
                {
                    reply.AddFirst(objects.Select(Outgoing),
                        new XElement(TAG_VALID_SINCE, string.Join(",", objects.Select(o => EntityStore.StampOf(o).ToString(CultureInfo.InvariantCulture)))));
                }
                summary += " -> " + (objects != null ? objects.Count + " object(s)"
                    : info.Op == "login" ? (reply.HasElements ? "token issued" : "refused")
                    : reply.HasElements ? "reply" : "empty reply");
                if (info.Op == "ignore" && body.HasElements)
                {
                    string sent = string.Join(" ", body.Descendants().Where(d => !d.HasElements).Select(d => d.Name.LocalName + "=" + d.Value));
                    summary += " [" + (sent.Length > 200 ? sent.Substring(0, 200) + "..." : sent) + "]";
                }
                return Envelope(command, reply);
            }
            catch (Exception e)
            {
                summary = command + " -> fault " + FAULT_GENERAL + " " + e.Message;
                return Fault(command, FAULT_GENERAL, e.Message, e.ToString());
            }
        }

        /// <summary>
        /// Carries out the command; returns the stored objects to answer with (they get validSince
        /// stamps), or null when the reply body was filled directly.
        /// </summary>
        private List<XElement> Run(CommandInfo info, XDocument request, XElement body, string userName, string password, XElement reply)
        {
            switch (info.Op)
            {
                case "login":
                    Login(userName, password, reply);
                    return null;
                case "logout":
                    string token = body.Element(TAG_TOKEN)?.Value ?? request.Descendants(TAG_TOKEN).FirstOrDefault()?.Value;
                    if (token != null)
                    {
                        sessions.Remove(token);
                    }
                    return null;
                case "create":
                    return Create(info, body, userName);
                case "update":
                    return Update(info, body, userName);
                case "remove":
                    return Remove(info, body);
                case "find":
                case "lookup":
                    return Find(info, body, reply);
                case "echo":
                    reply.Add(ObjectsIn(info.Entity, body).Select(o => new XElement(o)));
                    return null;
                case "ignore":
                    return null;
                case "checkDentists":
                    reply.Add(dentists.CheckBehandler(body));
                    return null;
                case "attach":
                case "detach":
                    return Attach(info, body, info.Op == "attach");
                case "drugDescriptors":
                    return Drugs.Search(stores, info, body);
                case "statChildren":
                    reply.Add(StatChildren.Find(stores, CriteriaObject(body)));
                    return null;
                case "childStatistics":
                    int procedure = HealthcareStatistics.Number(EntityStore.Value(CriteriaObject(body), "storedProcedure"));
                    if (procedure == 0)
                    {
                        reply.Add(StatChildren.Statistics(stores, CriteriaObject(body)));
                        return null;
                    }
                    reply.Add(HealthcareStatistics.Answer(stores, CriteriaObject(body), procedure));
                    return null;
                case "documentHistory":
                    reply.Add(DocumentHistory.Rows(stores, CriteriaObject(body)));
                    return null;
                case "dkalSend":
                    List<XElement> sendings = Create(info, body, userName);
                    Dkal.Deliver(stores, sendings);
                    return sendings;
                case "createSchema":
                    List<XElement> schemas = Create(info, body, userName);
                    journal.GiveSchemaCodes(schemas);
                    return schemas;
                case "dkalDocument":
                    List<XElement> links = Create(info, body, userName);
                    Dkal.MarkSent(stores, links, DentistIdOf(userName));
                    return links;
                case "scheduleNotifications":
                    return Notifications.Schedule(stores, body, DentistIdOf(userName));
                case "journalChanges":
                    reply.Add(journal.ApplyChanges(body, DentistIdOf(userName)));
                    return null;
                case "patientJournal":
                    return new List<XElement> { journal.GetPatientJournal(Criteria(info, body)) };
                case "patientsChanged":
                    return journal.PatientsChanged(body);
                case "toothStatus":
                    return new List<XElement> { journal.ToothStatus(body) };
                case "journalExport":
                    reply.Add(journal.Export(body));
                    return null;
                case "journalImport":
                    reply.Add(journal.Import(body));
                    return null;
                case "importStatus":
                    return journal.ImportStatus(body);
                case "checkCodes":
                    reply.Add(journal.CheckCodes(body));
                    return null;
                case "invalidateEntries":
                    return journal.InvalidateEntries(body);
                case "schemaData":
                    return journal.SchemaData(Criteria(info, body));
                case "chairMatrix":
                    return booking.Matrix(CriteriaObject(body));
                case "availableTime":
                    return booking.AvailableTime(CriteriaObject(body));
                case "addressImport":
                    reply.Add(addressImport.Import(body));
                    return null;
                default:
                    throw new InvalidOperationException("Unknown operation " + info.Op + " for " + info.Name);
            }
        }

        /// <summary>
        /// The dentistId of the user whose login token an "Authorization: Bearer token" header
        /// carries (the care API calls), else null.
        /// </summary>
        public string DentistIdOfBearer(string authorization)
        {
            string token = authorization != null && authorization.StartsWith("Bearer ", StringComparison.OrdinalIgnoreCase) ? authorization.Substring(7).Trim() : null;
            if (token == null || !sessions.TryGetValue(token, out string loginId))
            {
                return null;
            }
            XElement user = stores[STORE_USER].Records.FirstOrDefault(u => string.Equals(EntityStore.Value(u, "loginId"), loginId, StringComparison.OrdinalIgnoreCase));
            return user != null ? EntityStore.Value(user, "dentistId") : null;
        }

        private void Login(string userName, string password, XElement reply)
        {
            if (string.IsNullOrEmpty(userName))
            {
                return;
            }
            XElement user = stores[STORE_USER].Records.FirstOrDefault(u =>
                string.Equals(EntityStore.Value(u, "loginId"), userName, StringComparison.OrdinalIgnoreCase)
                && EntityStore.Value(u, "password") == (password ?? ""));
            if (user == null)
            {
                return;
            }
            string dentistId = EntityStore.Value(user, "dentistId");
            XElement dentist = stores[STORE_DENTIST].Records.FirstOrDefault(d => Matcher.SameValue(EntityStore.Value(d, "dentistId") ?? "", dentistId ?? ""));
            string token = Guid.NewGuid().ToString("N");
            sessions[token] = EntityStore.Value(user, "loginId");
            reply.Add(
                new XElement(TAG_TOKEN, token),
                new XElement("dentistId", dentistId),
                new XElement("name", (dentist != null ? EntityStore.Value(dentist, "name") : null) ?? EntityStore.Value(user, "loginId")),
                new XElement("initials", (dentist != null ? EntityStore.Value(dentist, "initials") : null) ?? ""),
                new XElement("loginId", EntityStore.Value(user, "loginId")),
                new XElement("roles", (user.Element("roles")?.Elements("role") ?? Enumerable.Empty<XElement>()).Select(r => new XElement("role", r.Value))));
        }

        /// <summary>
        /// The field (dentistId: the client's TMCUser.UserId) of the stored user with this login, else null.
        /// </summary>
        private string DentistIdOf(string userName, string field = "dentistId")
        {
            XElement user = stores[STORE_USER].Records.FirstOrDefault(u => string.Equals(EntityStore.Value(u, "loginId"), userName, StringComparison.OrdinalIgnoreCase));
            return user != null ? EntityStore.Value(user, field) : null;
        }

        private List<XElement> Create(CommandInfo info, XElement body, string userName)
        {
            EntityStore store = stores[info.Entity];
            List<XElement> created = new List<XElement>();
            foreach (XElement o in ObjectsIn(info.Entity, body))
            {
                XElement record = new XElement(o);
                foreach (KeyValuePair<string, string> field in info.Defaults.Where(d => record.Element(d.Key) == null))
                {
                    record.Add(new XElement(field.Key, field.Value));
                }
                SetFirsts(info, record);
                SetCprDates(info, record);
                store.AssignKeys(info.Keys, record, SharedHighest(store));
                foreach (KeyValuePair<string, string> list in info.NestedKeys)
                {
                    List<XElement> nested = record.Element(list.Key)?.Elements().ToList() ?? new List<XElement>();
                    foreach (XElement item in nested)
                    {
                        foreach (string key in info.Keys.Where(k => string.IsNullOrEmpty(EntityStore.Value(item, k))))
                        {
                            EntityStore.SetField(item, key, EntityStore.Value(record, key));
                        }
                        if (string.IsNullOrEmpty(EntityStore.Value(item, list.Value)))
                        {
                            int highest = nested.Select(n => int.TryParse(EntityStore.Value(n, list.Value), out int id) ? id : 0).Max();
                            EntityStore.SetField(item, list.Value, (highest + 1).ToString(CultureInfo.InvariantCulture));
                        }
                    }
                }
                foreach (string[] pair in info.Documents)
                {
                    if (string.IsNullOrEmpty(EntityStore.Value(record, pair[0])))
                    {
                        EntityStore.SetField(record, pair[0], DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture));
                    }
                    if (string.IsNullOrEmpty(EntityStore.Value(record, pair[1])))
                    {
                        EntityStore.SetField(record, pair[1], DentistIdOf(userName) ?? "0");
                    }
                }
                created.Add(store.Put(info.Keys, record));
                if (info.Creates != null)
                {
                    EntityStore companions = stores[info.Creates];
                    XElement companion = new XElement(info.Creates, info.Keys.Select(k => new XElement(k, EntityStore.Value(record, k))));
                    if (companions.FindByKey(info.Keys, companion) == null)
                    {
                        companions.Put(info.Keys, companion);
                        companions.Save();
                    }
                }
            }
            store.Save();
            return created;
        }

        /// <summary>
        /// Merges each sent object into the stored one with the same key; one not stored yet is added;
        /// each gets the command's documents pairs set to now and the user.
        /// </summary>
        private List<XElement> Update(CommandInfo info, XElement body, string userName)
        {
            EntityStore store = stores[info.Entity];
            List<XElement> updated = new List<XElement>();
            foreach (XElement o in ObjectsIn(info.Entity, body))
            {
                XElement stored = info.Keys.Length > 0 ? store.FindByKey(info.Keys, o) : null;
                if (stored == null)
                {
                    XElement record = new XElement(o);
                    SetFirsts(info, record);
                    SetCprDates(info, record);
                    store.AssignKeys(info.Keys, record, SharedHighest(store));
                    updated.Add(store.Put(info.Keys, record));
                }
                else
                {
                    XElement before = new XElement(stored);
                    EntityStore.Merge(stored, o);
                    SetFirsts(info, stored);
                    SetCprDates(info, stored);
                    WriteHistory(info, before, stored, userName);
                    updated.Add(stored);
                }
                foreach (string[] pair in info.Documents)
                {
                    EntityStore.SetField(updated.Last(), pair[0], DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture));
                    EntityStore.SetField(updated.Last(), pair[1], DentistIdOf(userName) ?? "0");
                }
            }
            store.Save();
            return updated;
        }

        /// <summary>
        /// Sets each field of the command's firsts to the first item of its list field ("1,2" gives
        /// 1), as the server answers a booking with its primary district, the first of its chairs; an
        /// empty list leaves the field as it is.
        /// </summary>
        private static void SetFirsts(CommandInfo info, XElement record)
        {
            foreach (KeyValuePair<string, string> field in info.Firsts)
            {
                string first = (EntityStore.Value(record, field.Value) ?? "").Split(',')[0].Trim();
                if (first.Length > 0)
                {
                    EntityStore.SetField(record, field.Key, first);
                }
            }
        }

        /// <summary>
        /// Sets each field of the command's cprDates to the birth date that the CPR number field
        /// gives, as the server answers a child with its birthDay; a CPR number it cannot read leaves
        /// the field as it is.
        /// </summary>
        private static void SetCprDates(CommandInfo info, XElement record)
        {
            foreach (KeyValuePair<string, string> field in info.CprDates)
            {
                DateTime? birth = Cpr.BirthDate(EntityStore.Value(record, field.Value));
                if (birth != null)
                {
                    EntityStore.SetField(record, field.Key, birth.Value.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture));
                }
            }
        }

        /// <summary>
        /// Stores, for a command with history, one history record per plain field whose value the
        /// update changed: the record's id (entityId), the entity type, the user's loginId, the
        /// field (propertyId and propertyLabel), its new value and the time now, as the server keeps
        /// the change history that a child's record shows (F4500).
        /// </summary>
        private void WriteHistory(CommandInfo info, XElement before, XElement after, string userName)
        {
            if (info.History == null)
            {
                return;
            }
            EntityStore history = stores["history"];
            string now = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
            foreach (XElement field in after.Elements().Where(f => !f.HasElements))
            {
                string name = field.Name.LocalName;
                if ((EntityStore.Value(before, name) ?? "") != field.Value)
                {
                    history.Put(new[] { "entityId", "propertyId", "changeDate" }, new XElement("history",
                        new XElement("entityId", EntityStore.Value(after, info.History[0])),
                        new XElement("entityType", info.History[1]),
                        new XElement("userId", DentistIdOf(userName, "loginId") ?? ""),
                        new XElement("propertyId", name),
                        new XElement("propertyLabel", name),
                        new XElement("value", field.Value),
                        new XElement("changeDate", now)));
                }
            }
            history.Save();
        }

        private List<XElement> Remove(CommandInfo info, XElement body)
        {
            EntityStore store = stores[info.Entity];
            List<XElement> removed = new List<XElement>();
            foreach (XElement o in ObjectsIn(info.Entity, body))
            {
                XElement stored = store.FindByKey(info.Keys, o);
                if (stored != null)
                {
                    store.Records.Remove(stored);
                    removed.Add(stored);
                }
            }
            store.Save();
            return removed;
        }

        /// <summary>
        /// AttachClinicId/DetachClinicId: adds the sent value to (or takes it from) each of the
        /// command's comma-list fields (lists: "clinicIds=clinicId", list field = request field) of
        /// every stored record whose keys equal the sent ones (the schema definitions of an SKS code).
        /// </summary>
        private List<XElement> Attach(CommandInfo info, XElement body, bool attach)
        {
            EntityStore store = stores[info.Entity];
            XElement sent = ObjectsIn(info.Entity, body).First();
            List<XElement> changed = store.Records.Where(r => EntityStore.SameKey(info.Keys, r, sent)).ToList();
            foreach (XElement record in changed)
            {
                foreach (KeyValuePair<string, string> list in info.Lists)
                {
                    string value = EntityStore.Value(sent, list.Value) ?? "";
                    List<string> values = (EntityStore.Value(record, list.Key) ?? "").Split(',').Select(v => v.Trim()).Where(v => v.Length > 0).ToList();
                    values.RemoveAll(v => Matcher.SameValue(v, value));
                    if (attach)
                    {
                        values.Add(value.Trim());
                    }
                    EntityStore.SetField(record, list.Key, string.Join(",", values));
                }
                record.SetAttributeValue(EntityStore.STAMP, EntityStore.NextStamp());
            }
            store.Save();
            return changed;
        }

        /// <summary>
        /// A class as the server answers it: with numberOfChildren, the count of the stored
        /// entityRelation records whose master is the class (masterType 3).
        /// </summary>
        private XElement WithNumberOfChildren(XElement record)
        {
            string classId = EntityStore.Value(record, "classId");
            int count = stores["entityRelation"].Records.Count(r => EntityStore.Value(r, "masterType") == "3" && EntityStore.Value(r, "masterId") == classId);
            XElement answered = new XElement(record);
            answered.SetElementValue("numberOfChildren", count);
            return answered;
        }

        /// <summary>
        /// A patient as the server answers it: with the town of each of its addresses (city1, city2)
        /// from the stored zip of its zip1, zip2, which the patient record shows; none for an unknown zip.
        /// </summary>
        private XElement WithTowns(XElement record)
        {
            XElement answered = new XElement(record);
            foreach (string address in new[] { "1", "2" })
            {
                string zip = EntityStore.Value(record, "zip" + address);
                XElement stored = string.IsNullOrEmpty(zip) ? null : stores["zip"].Records.FirstOrDefault(z => Matcher.SameValue(EntityStore.Value(z, "zipId") ?? "", zip));
                answered.SetElementValue("city" + address, stored != null ? EntityStore.Value(stored, "city") : null);
            }
            return answered;
        }

        /// <summary>
        /// A child as the server answers it: with hasGeneralConsent, 1 when a stored journalEntry of
        /// the child holds a general consent (023 continuation type TMSR020) whose status is
        /// confirmed (TMTABB07), else 0.
        /// </summary>
        private XElement WithGeneralConsent(XElement record)
        {
            string childId = EntityStore.Value(record, "childId");
            bool consent = stores["journalEntry"].Records.Any(e => EntityStore.Value(e, "patientId") == childId
                && EntityStore.Value(e, "interventKlassId") == "TMSR020" && EntityStore.Value(e, "interventStatusKlassId") == "TMTABB07");
            XElement answered = new XElement(record);
            answered.SetElementValue("hasGeneralConsent", consent ? 1 : 0);
            return answered;
        }

        /// <summary>
        /// For a store of the table's shared entities (those a booking's patientId may name), the
        /// highest key stored in any of them, so that a new one gets an id none of them holds; else 0.
        /// </summary>
        private long SharedHighest(EntityStore store)
        {
            return table.Entities.Any(e => e.Tag == store.Tag) ? table.Entities.Max(e => stores[e.Tag].MaxNumber(e.Key)) : 0;
        }

        /// <summary>
        /// A booking as the server answers it: with the entityType (022 EntityType) of the shared
        /// entity whose key is the booking's patientId, which the activity screens read, and, where
        /// the booking carries none, that entity's name and CPR number (patientName, patientCpr),
        /// which the activity list shows.
        /// </summary>
        private XElement WithEntityType(XElement record)
        {
            string patientId = EntityStore.Value(record, "patientId");
            EntityInfo entity = string.IsNullOrEmpty(patientId) ? null
                : table.Entities.FirstOrDefault(e => stores[e.Tag].Records.Any(r => Matcher.SameValue(EntityStore.Value(r, e.Key) ?? "", patientId)));
            if (entity == null)
            {
                return record;
            }
            XElement answered = new XElement(record);
            answered.SetElementValue("entityType", entity.Type);
            XElement stored = stores[entity.Tag].Records.First(r => Matcher.SameValue(EntityStore.Value(r, entity.Key) ?? "", patientId));
            if (string.IsNullOrEmpty(EntityStore.Value(record, "patientName")))
            {
                string name = (EntityStore.Value(stored, "firstName") + " " + EntityStore.Value(stored, "lastName")).Trim();
                answered.SetElementValue("patientName", name.Length > 0 ? name : EntityStore.Value(stored, "name"));
            }
            if (string.IsNullOrEmpty(EntityStore.Value(record, "patientCpr")) && EntityStore.Value(stored, "cpr") != null)
            {
                answered.SetElementValue("patientCpr", EntityStore.Value(stored, "cpr"));
            }
            return WithContact(answered, entity.Tag, entity.Key);
        }

        /// <summary>
        /// Per store a booking's patientId may name: its address, its address protection and its
        /// phones in order of choice (as IPerson's PersonAddress and PersonPrimaryPhone read them).
        /// </summary>
        private static readonly Dictionary<string, string[]> Contacts = new Dictionary<string, string[]>
        {
            { "child", new[] { "primaryAddress", "addressProtection", "primaryPhone" } },
            { "parent", new[] { "address", "addressProtection", "mobilePhone" } },
            { "institution", new[] { "contactAddress", null, "contactPhone" } },
            { "patient", new[] { "streetAddress1", "addressProtection", "mobilePhoneNumber", "normalPhoneNumber" } },
        };

        /// <summary>
        /// A booking with the address, address protection and phone (entityAddress,
        /// entityAddressProtection, entityPhone) of the entity its patientId names in the store
        /// tag (key field key), as they are stored now; the activity list shows them. Its change
        /// stamp is the later of the booking's and the entity's, so the client's cache takes a
        /// changed address.
        /// </summary>
        private XElement WithContact(XElement record, string tag, string key)
        {
            string patientId = EntityStore.Value(record, "patientId") ?? "";
            XElement stored = Contacts.ContainsKey(tag) ? stores[tag].Records.FirstOrDefault(r => Matcher.SameValue(EntityStore.Value(r, key) ?? "", patientId)) : null;
            if (stored == null)
            {
                return record;
            }
            string[] fields = Contacts[tag];
            XElement answered = new XElement(record);
            answered.SetAttributeValue(EntityStore.STAMP, Math.Max(EntityStore.StampOf(record), EntityStore.StampOf(stored)));
            answered.SetElementValue("entityAddress", EntityStore.Value(stored, fields[0]));
            answered.SetElementValue("entityPhone", fields.Skip(2).Select(f => EntityStore.Value(stored, f)).FirstOrDefault(v => !string.IsNullOrEmpty(v)));
            if (fields[1] != null)
            {
                answered.SetElementValue("entityAddressProtection", Matcher.SameValue(EntityStore.Value(stored, fields[1]) ?? "", "1") ? "1" : "0");
            }
            return answered;
        }

        /// <summary>
        /// A patient event (patient in entityId) as the server answers it: with the name and CPR
        /// number (patientName, patientCpr) of the stored patient, where it holds no name, as the
        /// care API's PostTandBooking stores them; the event list shows them.
        /// </summary>
        private XElement WithPatient(XElement record, string patientIdField)
        {
            string patientId = EntityStore.Value(record, patientIdField);
            XElement patient = string.IsNullOrEmpty(patientId) || !string.IsNullOrEmpty(EntityStore.Value(record, "patientName")) ? null
                : stores["patient"].Records.FirstOrDefault(p => Matcher.SameValue(EntityStore.Value(p, "patientId") ?? "", patientId));
            if (patient == null)
            {
                return record;
            }
            XElement answered = new XElement(record);
            answered.SetElementValue("patientName", (EntityStore.Value(patient, "firstName") + " " + EntityStore.Value(patient, "lastName")).Trim());
            answered.SetElementValue("patientCpr", EntityStore.Value(patient, "cpr"));
            return answered;
        }

        /// <summary>
        /// A patient event as the child-health client's event list reads it (023 EventObject): with
        /// the name of the local area (clinic) its clinicId names (clinicName) and, where its
        /// entityId names a stored child, the child's CPR number and name (personCpr, personName)
        /// and the school of the class an entityRelation (master type 3) relates it to (schoolName).
        /// </summary>
        private XElement WithPerson(XElement record)
        {
            XElement answered = new XElement(record);
            string clinicId = EntityStore.Value(record, "clinicId") ?? "", childId = EntityStore.Value(record, "entityId") ?? "";
            XElement clinic = stores["clinic"].Records.FirstOrDefault(c => Matcher.SameValue(EntityStore.Value(c, "clinicId") ?? "", clinicId));
            XElement child = stores["child"].Records.FirstOrDefault(c => Matcher.SameValue(EntityStore.Value(c, "childId") ?? "", childId));
            if (clinic != null)
            {
                answered.SetElementValue("clinicName", EntityStore.Value(clinic, "name"));
            }
            if (child == null)
            {
                return answered;
            }
            answered.SetElementValue("personCpr", EntityStore.Value(child, "cpr"));
            answered.SetElementValue("personName", (EntityStore.Value(child, "firstName") + " " + EntityStore.Value(child, "lastName")).Trim());
            XElement relation = stores["entityRelation"].Records.FirstOrDefault(r => EntityStore.Value(r, "masterType") == "3"
                && EntityStore.Value(r, "slaveType") == "1" && Matcher.SameValue(EntityStore.Value(r, "slaveId") ?? "", childId));
            XElement klass = relation == null ? null : stores["class"].Records.FirstOrDefault(c => Matcher.SameValue(EntityStore.Value(c, "classId") ?? "", EntityStore.Value(relation, "masterId") ?? ""));
            answered.SetElementValue("schoolName", klass != null ? EntityStore.Value(klass, "school") : null);
            return answered;
        }

        private List<XElement> Find(CommandInfo info, XElement body, XElement reply)
        {
            EntityStore store = stores[info.Entity];
            List<XElement> criteria = Criteria(info, body);
            List<XElement> found;
            if (info.Via != null)
            {
                // The link store's matching records name the keys of the objects to answer with.
                EntityStore links = stores[info.Via];
                List<XElement> linked = links.Records.Where(l => Matcher.Matches(l, criteria, links)).ToList();
                found = store.Records.Where(r => linked.Any(l => EntityStore.SameKey(info.Keys, r, l))).ToList();
            }
            else
            {
                found = store.Records.Where(r => Matcher.Matches(r, criteria, store)).ToList();
            }

            XElement cacheHeaders = body.Element(TAG_CACHE_HEADERS);
            if (cacheHeaders != null && info.Keys.Length == 1)
            {
                string key = info.Keys[0];
                IEnumerable<string> gone = cacheHeaders.Elements().Select(h => (string)h.Attribute("key"))
                    .Where(k => k != null && !store.Records.Any(r => Matcher.SameValue(EntityStore.Value(r, key) ?? "", k))).ToList();
                if (gone.Any())
                {
                    reply.Add(new XElement(TAG_REMOVED_IDS, string.Join(",", gone)));
                }
            }
            return found;
        }

        /// <summary>
        /// The criteria of a find: the fields of the criteria object in the body (named by the
        /// criteria or entity tag, else the first element with fields), or else the body's plain
        /// parameters (&lt;klassTypeId&gt;…); request names are renamed per the table's params.
        /// </summary>
        private static List<XElement> Criteria(CommandInfo info, XElement body)
        {
            List<XElement> candidates = body.Elements().Where(e => e.Name.LocalName != TAG_CACHE_HEADERS && e.Name.LocalName != TAG_COMMAND).ToList();
            XElement criteriaObject = candidates.FirstOrDefault(e => e.Name.LocalName == info.Criteria || e.Name.LocalName == info.Entity)
                ?? candidates.FirstOrDefault(e => e.HasElements);
            IEnumerable<XElement> fields = criteriaObject != null ? criteriaObject.Elements() : candidates;
            List<XElement> criteria = new List<XElement>();
            foreach (XElement field in fields)
            {
                XElement criterion = new XElement(field);
                if (info.Params.TryGetValue(field.Name.LocalName, out string renamed))
                {
                    criterion.Name = renamed;
                }
                criteria.Add(criterion);
            }
            return criteria;
        }

        /// <summary>
        /// The sent criteria object (the first body element with fields), else the body itself.
        /// </summary>
        private static XElement CriteriaObject(XElement body)
        {
            return body.Elements().FirstOrDefault(e => e.HasElements && e.Name.LocalName != TAG_CACHE_HEADERS) ?? body;
        }

        /// <summary>
        /// The objects a create/update/remove/echo sends: the body's elements of the entity tag, else
        /// every body element with fields, else (RemoveACLEntry's &lt;commandId&gt;) one object made of
        /// the body's plain parameters.
        /// </summary>
        private static List<XElement> ObjectsIn(string entity, XElement body)
        {
            List<XElement> elements = body.Elements().Where(e => e.Name.LocalName != TAG_COMMAND && e.Name.LocalName != TAG_CACHE_HEADERS).ToList();
            List<XElement> objects = elements.Where(e => e.Name.LocalName == entity).ToList();
            if (objects.Count == 0)
            {
                objects = elements.Where(e => e.HasElements).SelectMany(e => e.Elements().Any(c => c.Name.LocalName == entity) ? e.Elements(entity) : new[] { e }).ToList();
            }
            if (objects.Count == 0 && elements.Count > 0)
            {
                objects.Add(new XElement(entity, elements.Select(e => new XElement(e))));
            }
            return objects;
        }

        /// <summary>
        /// A stored object as sent: without its stamp; an aclEntry's role "r1;r2" is given both as
        /// role elements (read by GetACL's CommandACL) and as roles/role (read by FindACLEntries);
        /// a keyword's ";" lists of text, value and sortNo are given as items/item.
        /// </summary>
        private static XElement Outgoing(XElement record)
        {
            XElement o = EntityStore.Plain(record);
            if (o.Name.LocalName == "aclEntry")
            {
                string[] roles = (o.Element("role")?.Value ?? "").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries);
                o.Elements("role").Remove();
                o.Elements("roles").Remove();
                o.Add(roles.Select(r => new XElement("role", r)));
                o.Add(new XElement("roles", roles.Select(r => new XElement("role", r))));
            }
            if (o.Name.LocalName == "keyword" && o.Element("text") != null)
            {
                // Create/SaveKeyword send the items as parallel ";" lists; the client reads them back
                // as keywordId followed by items/item.
                string[] texts = o.Element("text").Value.Length > 0 ? o.Element("text").Value.Split(';') : new string[0];
                string[] values = (o.Element("value")?.Value ?? "").Split(';');
                string[] sortNos = (o.Element("sortNo")?.Value ?? "").Split(';');
                o = new XElement(o.Name, new XElement(o.Element("keywordId")), new XElement("items", texts.Select((t, i) => new XElement("item",
                    new XElement("text", t), new XElement("value", i < values.Length ? values[i] : ""), new XElement("sortNo", i < sortNos.Length ? sortNos[i] : "")))));
            }
            return o;
        }

        public static string Envelope(string command, XElement body)
        {
            XDocument reply = new XDocument(new XDeclaration("1.0", "utf-8", null),
                new XElement(TAG_ENVELOPE, new XElement(TAG_HEADER, new XElement(TAG_COMMAND, command)), body));
            StringBuilder text = new StringBuilder();
            using (System.IO.StringWriter writer = new Utf8StringWriter(text))
            {
                reply.Save(writer, SaveOptions.DisableFormatting);
            }
            return text.ToString();
        }

        public static string Fault(string command, int code, string message, string systemMessage)
        {
            return Envelope(command, new XElement(TAG_BODY,
                new XElement("faultCode", code),
                new XElement("faultMessage", message),
                new XElement("systemMessage", systemMessage)));
        }

        private class Utf8StringWriter : System.IO.StringWriter
        {
            public Utf8StringWriter(StringBuilder builder) : base(builder, CultureInfo.InvariantCulture) { }
            public override Encoding Encoding => Encoding.UTF8;
        }
    }
}
