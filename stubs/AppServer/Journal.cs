// Stand-in for the application server's dental journal: applies the changesets of
// ApplyJournalChanges to one patientJournal per patient and answers GetPatientJournalBinary with it
// and JournalGetAllPatientsChangedList from it.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public class Journal
    {
        public const string TAG_JOURNAL = "patientJournal";
        public const string ITEM_ENTITY_ID = "entityId";
        public const string TAG_OPERATION = "baseJournalOperation";
        public const string TAG_RESULT_ELEMENT = "journalInterventionResultElement";
        public const string TAG_PATIENT_SEARCH = "searchByJournalContents";

        private static readonly string[] Lists = { "diagnoses", "interventions", "materials", "results" };
        private static readonly string[] Keys = { ITEM_ENTITY_ID };

        private readonly Stores stores;

        public Journal(Stores stores)
        {
            this.stores = stores;
        }

        /// <summary>
        /// The patient's journal (criteria patientId, renamed entityId by the command table); a patient
        /// without one gets an empty journal, not stored.
        /// </summary>
        public XElement GetPatientJournal(List<XElement> criteria)
        {
            string entityId = criteria.FirstOrDefault(c => c.Name.LocalName == ITEM_ENTITY_ID)?.Value ?? "";
            return stores[TAG_JOURNAL].Records.FirstOrDefault(j => Matcher.SameValue(EntityStore.Value(j, ITEM_ENTITY_ID) ?? "", entityId))
                ?? NewJournal(entityId);
        }

        /// <summary>
        /// JournalGetAllPatientsChangedList: one searchByJournalContents (entityId) per stored journal
        /// with a status documented or decided from the day of diagStatusDokumenteret to the day of
        /// interventStatusDokumenteret (both included), the period between two dates that the client
        /// sends in those two fields (its first day carries the time of day of the run).
        /// </summary>
        public List<XElement> PatientsChanged(XElement body)
        {
            XElement entry = body.Element("journalEntry") ?? body;
            Matcher.TryDate(V(entry, "diagStatusDokumenteret") ?? "", out DateTime start);
            DateTime end = Matcher.TryDate(V(entry, "interventStatusDokumenteret") ?? "", out DateTime sent) ? sent : DateTime.MaxValue;
            Func<XElement, bool> inPeriod = field => Matcher.TryDate(field.Value, out DateTime when) && when.Date >= start.Date && when.Date <= end.Date;
            return stores[TAG_JOURNAL].Records
                .Where(j => j.Descendants().Any(d => (d.Name.LocalName == "dokumenteret" || d.Name.LocalName == "besluttet") && inPeriod(d)))
                .Select(j => new XElement(TAG_PATIENT_SEARCH, new XElement(ITEM_ENTITY_ID, V(j, ITEM_ENTITY_ID))))
                .ToList();
        }

        private static XElement NewJournal(string entityId)
        {
            return new XElement(TAG_JOURNAL, new XElement(ITEM_ENTITY_ID, entityId), Lists.Select(l => new XElement(l)));
        }

        /// <summary>
        /// Applies the operations of a journalChangeSet in order. Items created with a temporary id
        /// (0 or less) get the next free id, and later operations naming the temporary id are mapped
        /// to it. Answers one baseJournalOperation per create, set-status and approve operation:
        /// creates give gepjId = the temporary id and assocId = the new id; status operations give the
        /// item's (new) id and assocId = the status's kontekstId, with the documented/decided values.
        /// A created diagnose, intervention or material gets the first status the client gives a new
        /// item (createDiagnoseItem: TMTABA01, createInterventionItem/createMaterialItem: TMTABB03),
        /// documented and decided now by userId, as the create operation carries no status fields;
        /// a set-status operation for the item in the same changeset takes that status's place.
        /// </summary>
        public List<XElement> ApplyChanges(XElement body, string userId)
        {
            XElement changeSet = body.Element("journalChangeSet") ?? body;
            string entityId = V(changeSet, ITEM_ENTITY_ID) ?? "";
            EntityStore store = stores[TAG_JOURNAL];
            XElement journal = store.Records.FirstOrDefault(j => Matcher.SameValue(EntityStore.Value(j, ITEM_ENTITY_ID) ?? "", entityId))
                ?? store.Put(Keys, NewJournal(entityId));
            long nextItem = MaxOf(store, "gepjId", "interventionResultId") + 1;
            long nextStatus = MaxOf(store, "kontekstId") + 1;
            Dictionary<string, string> newIds = new Dictionary<string, string>();
            Func<string, string> map = id => id != null && newIds.TryGetValue(id, out string mapped) ? mapped : id;
            List<XElement> pending = changeSet.Element("pendingResults")?.Elements(TAG_RESULT_ELEMENT).ToList() ?? new List<XElement>();
            List<XElement> answers = new List<XElement>();
            Dictionary<string, XElement> firstStatuses = new Dictionary<string, XElement>();

            IEnumerable<XElement> operations = changeSet.Element("operations")?.Elements() ?? changeSet.Descendants(TAG_OPERATION);
            foreach (XElement op in operations.ToList())
            {
                string kind = V(op, "journalOperation");
                string gepjId = V(op, "gepjId");
                string assocId = V(op, "assocId");
                switch (kind)
                {
                    case "createDiagnose":
                    case "createIntervention":
                    case "createMaterial":
                    case "createResult":
                        string newId = (nextItem++).ToString(CultureInfo.InvariantCulture);
                        newIds[gepjId ?? ""] = newId;
                        XElement created = NewItem(kind, newId, op, map(assocId), pending, map);
                        journal.Element(ListOf(kind)).Add(created);
                        if (kind != "createResult")
                        {
                            firstStatuses[newId] = FirstStatus(kind, (nextStatus++).ToString(CultureInfo.InvariantCulture), userId);
                            Status(created).Add(firstStatuses[newId]);
                        }
                        answers.Add(Answer(op, gepjId, newId));
                        break;
                    case "addInterventionToDiagnose":
                        AddToList(FindItem(journal, "interventions", map(assocId)), "diagnoseIds", map(gepjId));
                        break;
                    case "addMaterialToIntervention":
                        AddToList(FindItem(journal, "materials", map(assocId)), "interventionIds", map(gepjId));
                        break;
                    case "setDiagnoseStatus":
                    case "setInterventionStatus":
                    case "setMaterialStatus":
                    case "setResultStatus":
                        {
                            XElement item = FindItem(journal, ListOf(kind), map(gepjId));
                            if (firstStatuses.TryGetValue(map(gepjId), out XElement first))
                            {
                                first.Remove();
                                firstStatuses.Remove(map(gepjId));
                            }
                            string contextId = (nextStatus++).ToString(CultureInfo.InvariantCulture);
                            XElement status = NewStatus(kind, contextId, op);
                            Status(item).Add(status);
                            XElement answer = Answer(op, map(gepjId), contextId);
                            answer.Add(new XElement("documented", V(status, "dokumenteret")), new XElement("documentedBy", V(status, "dokumenteretAf")));
                            if (V(status, "besluttet") != null)
                            {
                                answer.Add(new XElement("decided", V(status, "besluttet")), new XElement("decidedBy", V(status, "besluttetAf")));
                            }
                            answers.Add(answer);
                        }
                        break;
                    case "approveDiagnoseStatus":
                    case "approveInterventionStatus":
                    case "approveMaterialStatus":
                    case "approveResultStatus":
                        {
                            XElement item = FindItem(journal, ListOf(kind), map(gepjId));
                            XElement status = Status(item).Elements().FirstOrDefault(s => V(s, "kontekstId") == assocId) ?? Status(item).Elements().LastOrDefault()
                                ?? throw new InvalidOperationException("Item " + map(gepjId) + " has no status to approve");
                            EntityStore.SetField(status, "besluttet", V(op, "decided") ?? Now());
                            EntityStore.SetField(status, "besluttetAf", V(op, "decidedBy") ?? V(op, "documentedBy") ?? "");
                            XElement answer = Answer(op, map(gepjId), V(status, "kontekstId"));
                            answer.Add(new XElement("decided", V(status, "besluttet")), new XElement("decidedBy", V(status, "besluttetAf")));
                            answers.Add(answer);
                        }
                        break;
                    case "invalidate":
                        // assocId 1 marks a diagnose; an invalidated item leaves the journal.
                        string[] lists = assocId == "1" ? new[] { "diagnoses" } : Lists.Skip(1).ToArray();
                        XElement invalid = lists.Select(l => journal.Element(l).Elements().FirstOrDefault(i => ItemId(i) == map(gepjId))).FirstOrDefault(i => i != null);
                        invalid?.Remove();
                        break;
                    default:
                        throw new InvalidOperationException("Unknown journal operation: " + kind);
                }
            }
            journal.SetAttributeValue(EntityStore.STAMP, EntityStore.NextStamp());
            store.Save();
            return answers;
        }

        private static string ListOf(string kind)
        {
            if (kind.EndsWith("Diagnose") || kind.EndsWith("DiagnoseStatus")) return "diagnoses";
            if (kind.EndsWith("Intervention") || kind.EndsWith("InterventionStatus")) return "interventions";
            if (kind.EndsWith("Material") || kind.EndsWith("MaterialStatus")) return "materials";
            return "results";
        }

        private XElement NewItem(string kind, string id, XElement op, string assocId, List<XElement> pending, Func<string, string> map)
        {
            XElement location = op.Element("location") != null ? new XElement(op.Element("location")) : new XElement("location");
            switch (kind)
            {
                case "createDiagnose":
                    return new XElement("journalDiagnoseItem", new XElement("gepjId", id), new XElement("sksCode", V(op, "sksCode")), location,
                        Positive(assocId) ? new XElement("parentDiagnose", assocId) : null, new XElement("status"));
                case "createIntervention":
                    return new XElement("journalInterventionItem", new XElement("gepjId", id), new XElement("sksCode", V(op, "sksCode")), location,
                        Positive(assocId) ? new XElement("parentIntervention", assocId) : null, new XElement("diagnoseIds"), new XElement("status"));
                case "createMaterial":
                    return new XElement("journalMaterialItem", new XElement("gepjId", id), new XElement("sksCode", V(op, "sksCode")), location,
                        V(op, "drugMeasure") != null ? new XElement("amount", V(op, "drugMeasure")) : null,
                        V(op, "drugUnit") != null ? new XElement("unitSksCode", V(op, "drugUnit")) : null,
                        new XElement("interventionIds"), new XElement("status"));
                default:
                    // The result's own data travel in pendingResults under its temporary id; they are
                    // stored as the result tree that GetFullResultTree answers.
                    XElement data = pending.FirstOrDefault(p => V(p, "interventionsResultatID") == V(op, "gepjId"));
                    string interventionId = map(data != null ? V(data, "interventionId") : null) ?? "0";
                    if (data != null)
                    {
                        XElement stored = new XElement(data);
                        EntityStore.SetField(stored, "interventionsResultatID", id);
                        EntityStore.SetField(stored, "interventionId", interventionId);
                        EntityStore resultStore = stores[TAG_RESULT_ELEMENT];
                        resultStore.Put(new[] { "interventionsResultatID" }, stored);
                        resultStore.Save();
                    }
                    return new XElement("journalResultItem", new XElement("interventionResultId", id), new XElement("interventionId", interventionId),
                        new XElement("sksCode", V(op, "sksCode")), new XElement("status"));
            }
        }

        /// <summary>
        /// A status record: intervention and material statuses carry the planning fields
        /// (journalInterventionStatusItem), diagnose and result statuses are journalStatusItem.
        /// </summary>
        private static XElement NewStatus(string kind, string contextId, XElement op)
        {
            bool planned = kind == "setInterventionStatus" || kind == "setMaterialStatus";
            XElement status = new XElement(planned ? "journalInterventionStatusItem" : "journalStatusItem",
                new XElement("kontekstId", contextId),
                new XElement("sksCode", V(op, "sksCode")),
                V(op, "note") != null ? new XElement("note", V(op, "note")) : null,
                new XElement("prioritet", V(op, "priority") ?? "0"),
                new XElement("dokumenteret", V(op, "documented") ?? Now()),
                new XElement("dokumenteretAf", V(op, "documentedBy") ?? "0"));
            if (V(op, "decided") != null)
            {
                status.Add(new XElement("besluttet", V(op, "decided")), new XElement("besluttetAf", V(op, "decidedBy") ?? V(op, "documentedBy") ?? "0"));
            }
            if (planned)
            {
                status.Add(V(op, "expectedStart") != null ? new XElement("forventetStart", V(op, "expectedStart")) : null,
                    V(op, "expectedDuration") != null ? new XElement("forventetVarighed", V(op, "expectedDuration")) : null,
                    V(op, "department") != null ? new XElement("afdeling", V(op, "department")) : null);
            }
            return status;
        }

        /// <summary>
        /// The status a created item starts with (see ApplyChanges), decided at once as the client
        /// approves it at creation.
        /// </summary>
        private static XElement FirstStatus(string kind, string contextId, string userId)
        {
            string now = Now();
            return new XElement(kind == "createDiagnose" ? "journalStatusItem" : "journalInterventionStatusItem",
                new XElement("kontekstId", contextId),
                new XElement("sksCode", kind == "createDiagnose" ? "TMTABA01" : "TMTABB03"),
                new XElement("prioritet", "0"),
                new XElement("dokumenteret", now),
                new XElement("dokumenteretAf", userId ?? "0"),
                new XElement("besluttet", now),
                new XElement("besluttetAf", userId ?? "0"));
        }

        private static XElement Answer(XElement op, string gepjId, string assocId)
        {
            return new XElement(TAG_OPERATION,
                new XElement("journalOperation", V(op, "journalOperation")),
                new XElement("gepjId", gepjId),
                new XElement("assocId", assocId),
                new XElement("index", V(op, "index") ?? "0"));
        }

        private static XElement FindItem(XElement journal, string list, string id)
        {
            return journal.Element(list).Elements().FirstOrDefault(i => ItemId(i) == id)
                ?? throw new InvalidOperationException("No item " + id + " in " + list);
        }

        private static string ItemId(XElement item)
        {
            return V(item, "gepjId") ?? V(item, "interventionResultId");
        }

        private static XElement Status(XElement item)
        {
            XElement status = item.Element("status");
            if (status == null)
            {
                status = new XElement("status");
                item.Add(status);
            }
            return status;
        }

        private static void AddToList(XElement item, string field, string value)
        {
            XElement list = item.Element(field);
            List<string> values = list.Value.Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries).ToList();
            if (!values.Contains(value))
            {
                values.Add(value);
            }
            list.Value = string.Join(",", values);
        }

        private static long MaxOf(EntityStore store, params string[] fields)
        {
            long max = 0;
            foreach (XElement e in store.Records.SelectMany(r => r.Descendants()).Where(d => fields.Contains(d.Name.LocalName)))
            {
                if (long.TryParse(e.Value, NumberStyles.Integer, CultureInfo.InvariantCulture, out long n) && n > max)
                {
                    max = n;
                }
            }
            return max;
        }

        private static bool Positive(string id)
        {
            return long.TryParse(id, NumberStyles.Integer, CultureInfo.InvariantCulture, out long n) && n > 0;
        }

        /// <summary>
        /// The field's text; null when the field is missing or empty (a null item).
        /// </summary>
        private static string V(XElement e, string field)
        {
            string value = e.Element(field)?.Value;
            return string.IsNullOrEmpty(value) ? null : value;
        }

        private static string Now()
        {
            return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
        }
    }
}
