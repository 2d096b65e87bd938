// Stand-in for the application server's dental journal: applies the changesets of
// ApplyJournalChanges to one patientJournal per patient and answers GetPatientJournalBinary with it,
// the changed-journal lists, the tooth status and the journal transfer (GEPJ export and import) from
// it; also the code check, the invalidation of old-style journal entries, the schema data of the
// schema designer and the codes of new schemas.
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
        public const string TAG_TRANSFER = "journalTransfer";
        public const string TAG_IMPORT_STATUS = "journalImportStatus";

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
        /// JournalGetAllPatientsChangedList and JournalGetPatientsChangedList: one
        /// searchByJournalContents (entityId) per stored journal with a status documented or decided
        /// from the day of diagStatusDokumenteret to the day of interventStatusDokumenteret (both
        /// included; the all-patients list sends that period, its first day carrying the time of day
        /// of the run), else on the day of diagStatusDokumenteret alone. With diagStatusDokumenteretAf
        /// (the user's own changed journals, "Dagens rettede journaler") only statuses documented by
        /// that user count.
        /// </summary>
        public List<XElement> PatientsChanged(XElement body)
        {
            XElement entry = body.Element("journalEntry") ?? body;
            Matcher.TryDate(V(entry, "diagStatusDokumenteret") ?? "", out DateTime start);
            DateTime end = Matcher.TryDate(V(entry, "interventStatusDokumenteret") ?? "", out DateTime sent) ? sent : start;
            string user = V(entry, "diagStatusDokumenteretAf");
            Func<XElement, string, bool> inPeriod = (status, field) => Matcher.TryDate(V(status, field) ?? "", out DateTime when) && when.Date >= start.Date && when.Date <= end.Date;
            Func<XElement, bool> changed = status => user == null ? inPeriod(status, "dokumenteret") || inPeriod(status, "besluttet")
                : inPeriod(status, "dokumenteret") && Matcher.SameValue(V(status, "dokumenteretAf") ?? "", user);
            return stores[TAG_JOURNAL].Records
                .Where(j => j.Descendants("status").Elements().Any(changed))
                .Select(j => new XElement(TAG_PATIENT_SEARCH, new XElement(ITEM_ENTITY_ID, V(j, ITEM_ENTITY_ID))))
                .ToList();
        }

        /// <summary>
        /// JournalGetTandStatus: the tooth card of the patient's journal (022 JournalVisualStatusObject).
        /// Each diagnose, intervention and material on a tooth (anatomy ids 1-312, numbered as 022
        /// JournalHelper numbers them: 6 per tooth, milk teeth 1-120, permanent teeth above) that was
        /// documented by the sent cutDate (the end of an earlier day; none: today) sets the tooth's bit
        /// (its tooth card index) in tandstatus, in tandBlivende when permanent, and in tandtilstede
        /// unless a code on it is marked tooth extracted (flag 4 of its journalVisualMetadata
        /// tandStatus); and gives a journalVisualElement (its code and anatomy id). The masks are sent
        /// as signed 32-bit numbers, as the client reads them into an Integer.
        /// </summary>
        public XElement ToothStatus(XElement body)
        {
            bool cut = Matcher.TryDate(V(body, "cutDate") ?? "", out DateTime cutDate);
            XElement journal = FindJournal(V(body, "patientId") ?? "") ?? NewJournal("");
            int teeth = 0, permanent = 0, extracted = 0;
            List<XElement> elements = new List<XElement>();
            foreach (XElement item in Lists.Take(3).SelectMany(l => journal.Element(l).Elements()))
            {
                if (!int.TryParse(V(item, "location"), out int anatomy) || anatomy < 1 || anatomy > 312
                    || cut && Status(item).Elements().Any() && Status(item).Elements().Min(s => Matcher.TryDate(V(s, "dokumenteret") ?? "", out DateTime d) ? d : DateTime.MaxValue) > cutDate)
                {
                    continue;
                }
                int bit = 1 << (anatomy > 120 ? (6 * ((anatomy - 1) / 6) + 1 - 120) / 6 : anatomy < 61 ? 3 + (anatomy - 1) / 6 : 19 + (anatomy - 61) / 6);
                teeth |= bit;
                permanent |= anatomy > 120 ? bit : 0;
                extracted |= stores["journalVisualMetadata"].Records.Any(m => V(m, "klassId") == V(item, "sksCode") && int.TryParse(V(m, "tandStatus"), out int flags) && (flags & 4) != 0) ? bit : 0;
                elements.Add(new XElement("journalVisualElement", new XElement("klassId", V(item, "sksCode")), new XElement("anatomiId", anatomy)));
            }
            return new XElement("journalVisualStatus", new XElement("tandstatus", teeth), new XElement("tandtilstede", teeth & ~extracted),
                new XElement("tandBlivende", permanent), new XElement("visualElements", elements));
        }

        /// <summary>
        /// JournalExport: the journal of the patient whose CPR number the sent journalTransfer's
        /// patientId holds, as the GEPJ lists of 024 JournalTransferDataObject: one forloeb (the
        /// journal, patientId = the CPR number) symbolised by its top diagnoses; per diagnose a
        /// diagnose and its tilstandSpec (code, location), per intervention an intervention and its
        /// aktivitetSpec, per material an intervention with faktiskMedicin (amount, unit) that is part
        /// (iDeling) of its interventions; the diagnose-intervention links (indikationstilknytning);
        /// every status as diagnoseStatus/interventionsstatus with its note as diagnostikNotat/
        /// interventionsnotat; per result (schema) its stored tree flattened into interventionsresultat
        /// (parts by udgoerDelResultatAf, new ids) with their rInfoElements (parent by
        /// resultatInfoId) and its statuses as resultatStatus; the patient's SCOR registrations; the
        /// anatomi of each location (lokation store); the dentists who documented or decided
        /// (dentist store), those without authorizationId listed apart, as the export needs it; and
        /// the codes used.
        /// </summary>
        public XElement Export(XElement body)
        {
            XElement request = body.Element(TAG_TRANSFER) ?? body;
            string cpr = V(request, "patientId") ?? "";
            XElement patient = stores["patient"].Records.FirstOrDefault(p => Matcher.SameValue(V(p, "cpr") ?? "", cpr))
                ?? throw new InvalidOperationException("No patient has the CPR number " + cpr);
            string entityId = V(patient, "patientId");
            XElement journal = FindJournal(entityId) ?? NewJournal(entityId);
            Dictionary<string, XElement> lists = new[] { "forloebList", "forloebSymboliseringList", "diagnoseList", "tilstandSpecList", "diagnoseStatusList",
                "diagnostikNotatList", "interventionList", "aktivitetSpecList", "indikationstilknytningList", "iDelingList", "interventionsstatusList",
                "interventionsnotatList", "interventionsresultatList", "resultatStatusList", "rInfoElementList", "sCORRegistrationList", "anatomiList", "dentistList",
                "dentistWithoutAuthorizationIdList" }.ToDictionary(l => l, l => new XElement(l));
            HashSet<string> codes = new HashSet<string>(), locations = new HashSet<string>(), dentists = new HashSet<string>();
            void add(string list, params object[] fields) => lists[list].Add(new XElement(list.Substring(0, list.Length - 4), fields));
            XElement field(string name, string value) => value != null ? new XElement(name, value) : null;
            long next = MaxOf(stores[TAG_JOURNAL], "gepjId", "interventionResultId");
            void infos(XElement holder, string resultId, string parentId)
            {
                foreach (XElement info in holder.Element("rinfoElements")?.Elements() ?? Enumerable.Empty<XElement>())
                {
                    string infoId = (++next).ToString(CultureInfo.InvariantCulture);
                    add("rInfoElementList", field("gEpjInfoId", infoId), field("resultatInfoId", parentId), field("interventionsresultatId", resultId), field("mening", V(info, "mening")),
                        field("vaerdi", V(info, "vaerdi")), field("nullType", V(info, "nullType")), field("erContainer", V(info, "erContainer")));
                    infos(info, resultId, infoId);
                }
            }
            void result(XElement tree, string id, string top, string parentId, string interventionId)
            {
                add("interventionsresultatList", field("interventionsresultatId", id), field("resType", V(tree, "resType")), field("midlertidig", V(tree, "midlertidig")),
                    field("interventionId", interventionId), field("udgoerDelResultatAf", parentId), field("topLevelResultatId", top));
                infos(tree, id, null);
                foreach (XElement sub in tree.Element("subResults")?.Elements() ?? Enumerable.Empty<XElement>())
                {
                    result(sub, (++next).ToString(CultureInfo.InvariantCulture), top, id, null);
                }
            }

            add("forloebList", field("forloebId", entityId), field("patientId", cpr));
            foreach (XElement item in Lists.SelectMany(l => journal.Element(l).Elements()))
            {
                string id = ItemId(item), sks = V(item, "sksCode"), location = V(item, "location");
                codes.Add(sks);
                locations.Add(location);
                bool diagnose = item.Name.LocalName == "journalDiagnoseItem", isResult = item.Name.LocalName == "journalResultItem";
                if (isResult)
                {
                    result(stores[TAG_RESULT_ELEMENT].Records.FirstOrDefault(r => V(r, "interventionsResultatID") == id) ?? new XElement(TAG_RESULT_ELEMENT, new XElement("resType", sks)),
                        id, id, null, V(item, "interventionId"));
                }
                else if (diagnose)
                {
                    add("diagnoseList", field("diagnoseId", id), field("art", id), field("udgoererDelDiagnoseAf", V(item, "parentDiagnose")));
                    add("tilstandSpecList", field("tilstandSpecId", id), field("benaevnelse", sks), field("lokalisation", location));
                    if (V(item, "parentDiagnose") == null)
                    {
                        add("forloebSymboliseringList", field("forloebId", entityId), field("diagnoseId", id));
                    }
                }
                else
                {
                    bool material = item.Name.LocalName == "journalMaterialItem";
                    add("interventionList", field("interventionId", id), field("art", id), material ? field("faktiskMedicin", sks) : null,
                        material ? field("faktiskDosisMaengdeVaerdi", V(item, "amount")) : null, material ? field("faktiskDosisMaengdeEnhed", V(item, "unitSksCode")) : null);
                    add("aktivitetSpecList", field("aktivitetsSpecId", id), field("benaevnelse", sks), field("lokalisation", location));
                    foreach (string diagnoseId in IdsOf(item, "diagnoseIds"))
                    {
                        add("indikationstilknytningList", field("diagnoseId", diagnoseId), field("interventionId", id));
                    }
                    foreach (string partOf in IdsOf(item, "interventionIds").Concat(new[] { V(item, "parentIntervention") }).Where(i => i != null))
                    {
                        add("iDelingList", field("interventionId", id), field("delAfInterventionId", partOf));
                    }
                }
                foreach (XElement status in Status(item).Elements())
                {
                    string context = V(status, "kontekstId");
                    codes.Add(V(status, "sksCode"));
                    dentists.Add(V(status, "dokumenteretAf"));
                    dentists.Add(V(status, "besluttetAf"));
                    object[] common = { field("art", V(status, "sksCode")), field("dokumenteret", V(status, "dokumenteret")), field("dokumenteretAf", V(status, "dokumenteretAf")),
                        field("besluttet", V(status, "besluttet")), field("besluttetAf", V(status, "besluttetAf")) };
                    if (diagnose)
                    {
                        add("diagnoseStatusList", field("kontekstId", context), field("gepjId", id), field("prioritet", V(status, "prioritet")), common);
                    }
                    else if (isResult)
                    {
                        add("resultatStatusList", field("kontekstID", context), field("gEpjID", id), common);
                    }
                    else
                    {
                        add("interventionsstatusList", field("kontekstID", context), field("gEpjID", id), field("numeriskPrioritet", V(status, "prioritet")), common,
                            field("forventetStart", V(status, "forventetStart")), field("forventetVarighed", V(status, "forventetVarighed")), field("udfoerendeEnhed", V(status, "afdeling")));
                    }
                    if (V(status, "note") != null)
                    {
                        string list = diagnose ? "diagnostikNotat" : "interventionsnotat";
                        add(list + "List", field(list + "Id", context), field("beskrivelse", V(status, "note")), field("kontekstId", context));
                    }
                }
            }
            foreach (string location in locations.Where(l => l != null))
            {
                XElement place = stores["lokation"].Records.FirstOrDefault(l => V(l, "anatomiId") == location);
                add("anatomiList", field("anatomiId", location), field("fokus", place != null ? V(place, "fokusKlassId") : null), field("lateralitet", place != null ? V(place, "lateralitetKlassId") : null));
            }
            foreach (XElement registration in stores["journalSCORRegistration"].Records.Where(r => V(r, "patientId") == entityId))
            {
                dentists.Add(V(registration, "documentedBy"));
                dentists.Add(V(registration, "decidedBy"));
                add("sCORRegistrationList", field("regId", (++next).ToString(CultureInfo.InvariantCulture)), field("patientId", entityId), field("regDato", V(registration, "regDate")),
                    field("scorText", V(registration, "text")), field("dokumenteretAf", V(registration, "documentedBy")), field("besluttetAf", V(registration, "decidedBy")));
            }
            foreach (XElement dentist in stores[XmlProtocol.STORE_DENTIST].Records.Where(d => dentists.Contains(V(d, "dentistId"))))
            {
                XElement copy = new XElement("dentist", dentist.Elements().Where(e => !e.HasElements).Select(e => new XElement(e)));
                (V(dentist, "authorizationId") != null ? lists["dentistList"] : lists["dentistWithoutAuthorizationIdList"]).Add(copy);
            }
            return new XElement(TAG_TRANSFER, field("patientId", cpr), lists.Values, new XElement("usedSKSKodeList", string.Join(",", codes.Where(c => c != null))));
        }

        /// <summary>
        /// JournalImport: carries a journalTransfer (as Export writes it, read back from a GEPJ file by
        /// the client) into the journal of the patient whose CPR number its patientId holds. Every
        /// diagnose, intervention and material gets a new id and every status a new kontekstId, and the
        /// links between them (parent diagnose, diagnoseIds, part of an intervention) follow; a
        /// status's note comes from the notat of its kontekstId, and the dentists of the file are
        /// mapped to the stored ones of the same authorizationId (the client creates those missing
        /// before the import). Each top result becomes a result of the journal with its tree rebuilt
        /// for GetFullResultTree, and the SCOR registrations are stored for the patient. The job is
        /// stored as a journalImportStatus (successful_import), which JournalImportStatus answers;
        /// the reply is the job's journalImportCommandOutput.
        /// </summary>
        public XElement Import(XElement body)
        {
            XElement transfer = body.Element(TAG_TRANSFER) ?? body;
            string cpr = V(transfer, "patientId") ?? "";
            XElement patient = stores["patient"].Records.FirstOrDefault(p => Matcher.SameValue(V(p, "cpr") ?? "", cpr))
                ?? throw new InvalidOperationException("No patient has the CPR number " + cpr);
            string entityId = V(patient, "patientId");
            EntityStore store = stores[TAG_JOURNAL];
            XElement journal = FindJournal(entityId) ?? store.Put(Keys, NewJournal(entityId));
            long nextItem = MaxOf(store, "gepjId", "interventionResultId") + 1;
            long nextStatus = MaxOf(store, "kontekstId") + 1;
            Func<string, IEnumerable<XElement>> list = name => transfer.Element(name)?.Elements() ?? Enumerable.Empty<XElement>();
            Func<string, string, string, XElement> byId = (name, idField, id) => list(name).FirstOrDefault(e => V(e, idField) == id) ?? new XElement("none");
            Dictionary<string, string> dentists = list("dentistList").ToDictionary(d => V(d, "dentistId") ?? "", d => stores[XmlProtocol.STORE_DENTIST].Records
                .Where(s => V(d, "authorizationId") != null && Matcher.SameValue(V(s, "authorizationId") ?? "", V(d, "authorizationId"))).Select(s => V(s, "dentistId")).FirstOrDefault() ?? V(d, "dentistId"));
            Func<string, string> dentist = id => id != null && dentists.TryGetValue(id, out string local) ? local : id;
            Dictionary<string, XElement> items = new Dictionary<string, XElement>();

            foreach (XElement d in list("diagnoseList"))
            {
                XElement spec = byId("tilstandSpecList", "tilstandSpecId", V(d, "art"));
                items[V(d, "diagnoseId")] = new XElement("journalDiagnoseItem", new XElement("gepjId", nextItem++), new XElement("sksCode", V(spec, "benaevnelse")),
                    new XElement("location", V(spec, "lokalisation")), new XElement("status"));
                journal.Element("diagnoses").Add(items[V(d, "diagnoseId")]);
            }
            foreach (XElement d in list("diagnoseList").Where(d => V(d, "udgoererDelDiagnoseAf") != null && items.ContainsKey(V(d, "udgoererDelDiagnoseAf"))))
            {
                items[V(d, "diagnoseId")].Element("status").AddBeforeSelf(new XElement("parentDiagnose", ItemId(items[V(d, "udgoererDelDiagnoseAf")])));
            }
            Dictionary<string, XElement> interventions = new Dictionary<string, XElement>();
            foreach (XElement i in list("interventionList"))
            {
                XElement spec = byId("aktivitetSpecList", "aktivitetsSpecId", V(i, "art"));
                XElement item = V(i, "faktiskMedicin") != null
                    ? new XElement("journalMaterialItem", new XElement("gepjId", nextItem++), new XElement("sksCode", V(i, "faktiskMedicin")), new XElement("location", V(spec, "lokalisation")),
                        V(i, "faktiskDosisMaengdeVaerdi") != null ? new XElement("amount", V(i, "faktiskDosisMaengdeVaerdi")) : null,
                        V(i, "faktiskDosisMaengdeEnhed") != null ? new XElement("unitSksCode", V(i, "faktiskDosisMaengdeEnhed")) : null, new XElement("interventionIds"), new XElement("status"))
                    : new XElement("journalInterventionItem", new XElement("gepjId", nextItem++), new XElement("sksCode", V(spec, "benaevnelse")), new XElement("location", V(spec, "lokalisation")),
                        new XElement("diagnoseIds"), new XElement("status"));
                interventions[V(i, "interventionId")] = item;
                journal.Element(item.Name.LocalName == "journalMaterialItem" ? "materials" : "interventions").Add(item);
            }
            foreach (XElement link in list("indikationstilknytningList").Where(l => items.ContainsKey(V(l, "diagnoseId") ?? "") && interventions.ContainsKey(V(l, "interventionId") ?? "")))
            {
                AddToList(interventions[V(link, "interventionId")], "diagnoseIds", ItemId(items[V(link, "diagnoseId")]));
            }
            foreach (XElement part in list("iDelingList").Where(l => interventions.ContainsKey(V(l, "interventionId") ?? "") && interventions.ContainsKey(V(l, "delAfInterventionId") ?? "")))
            {
                XElement item = interventions[V(part, "interventionId")];
                string whole = ItemId(interventions[V(part, "delAfInterventionId")]);
                if (item.Element("interventionIds") != null)
                {
                    AddToList(item, "interventionIds", whole);
                }
                else
                {
                    item.Element("diagnoseIds").AddBeforeSelf(new XElement("parentIntervention", whole));
                }
            }
            foreach (XElement status in list("diagnoseStatusList").Where(s => items.ContainsKey(V(s, "gepjId") ?? "")))
            {
                Status(items[V(status, "gepjId")]).Add(ImportedStatus("journalStatusItem", nextStatus++, status, byId("diagnostikNotatList", "kontekstId", V(status, "kontekstId")), dentist,
                    V(status, "prioritet")));
            }
            foreach (XElement status in list("interventionsstatusList").Where(s => interventions.ContainsKey(V(s, "gEpjID") ?? "")))
            {
                XElement imported = ImportedStatus("journalInterventionStatusItem", nextStatus++, status, byId("interventionsnotatList", "kontekstId", V(status, "kontekstID")), dentist,
                    V(status, "numeriskPrioritet"));
                imported.Add(V(status, "forventetStart") != null ? new XElement("forventetStart", V(status, "forventetStart")) : null,
                    V(status, "forventetVarighed") != null ? new XElement("forventetVarighed", V(status, "forventetVarighed")) : null,
                    V(status, "udfoerendeEnhed") != null ? new XElement("afdeling", V(status, "udfoerendeEnhed")) : null);
                Status(interventions[V(status, "gEpjID")]).Add(imported);
            }
            XElement field(string name, string value) => value != null ? new XElement(name, value) : null;
            IEnumerable<XElement> infos(string resultId, string parentId) => list("rInfoElementList").Where(i => V(i, "interventionsresultatId") == resultId && V(i, "resultatInfoId") == parentId)
                .Select(i => new XElement("journalRInfoElement", field("mening", V(i, "mening")), new XElement("rinfoElements", infos(resultId, V(i, "gEpjInfoId"))),
                    field("erContainer", V(i, "erContainer")), field("nullType", V(i, "nullType")), field("vaerdi", V(i, "vaerdi"))));
            XElement tree(XElement r) => new XElement(TAG_RESULT_ELEMENT, field("resType", V(r, "resType")), field("midlertidig", V(r, "midlertidig")),
                new XElement("subResults", list("interventionsresultatList").Where(s => V(s, "udgoerDelResultatAf") == V(r, "interventionsresultatId")).Select(tree)),
                new XElement("rinfoElements", infos(V(r, "interventionsresultatId"), null)));
            Dictionary<string, XElement> results = new Dictionary<string, XElement>();
            foreach (XElement r in list("interventionsresultatList").Where(r => V(r, "udgoerDelResultatAf") == null))
            {
                string interventionId = interventions.TryGetValue(V(r, "interventionId") ?? "", out XElement intervention) ? ItemId(intervention) : "0";
                XElement stored = tree(r);
                stored.Add(new XElement("interventionsResultatID", nextItem), new XElement("interventionId", interventionId));
                stores[TAG_RESULT_ELEMENT].Put(new[] { "interventionsResultatID" }, stored);
                results[V(r, "interventionsresultatId") ?? ""] = new XElement("journalResultItem", new XElement("interventionResultId", nextItem++), new XElement("interventionId", interventionId),
                    new XElement("sksCode", V(r, "resType")), new XElement("status"));
                journal.Element("results").Add(results[V(r, "interventionsresultatId") ?? ""]);
            }
            foreach (XElement status in list("resultatStatusList").Where(s => results.ContainsKey(V(s, "gEpjID") ?? "")))
            {
                Status(results[V(status, "gEpjID")]).Add(ImportedStatus("journalStatusItem", nextStatus++, status, byId("interventionsnotatList", "kontekstId", V(status, "kontekstID")), dentist, null));
            }
            foreach (XElement registration in list("sCORRegistrationList"))
            {
                stores["journalSCORRegistration"].Put(new string[0], new XElement("journalSCORRegistration", new XElement("patientId", entityId), field("text", V(registration, "scorText")),
                    field("documentedBy", dentist(V(registration, "dokumenteretAf"))), field("decidedBy", dentist(V(registration, "besluttetAf"))), field("regDate", V(registration, "regDato"))));
            }
            stores[TAG_RESULT_ELEMENT].Save();
            stores["journalSCORRegistration"].Save();
            journal.SetAttributeValue(EntityStore.STAMP, EntityStore.NextStamp());
            store.Save();

            EntityStore jobs = stores[TAG_IMPORT_STATUS];
            XElement job = new XElement(TAG_IMPORT_STATUS, new XElement("jobId", jobs.MaxNumber("jobId") + 1), new XElement("patientId", cpr),
                new XElement("countyName", list("county").Select(c => V(c, "name")).FirstOrDefault()), new XElement("status", "successful_import"));
            jobs.Put(new[] { "jobId" }, job);
            jobs.Save();
            return new XElement("journalImportCommandOutput", new XElement("jobId", V(job, "jobId")));
        }

        private static XElement ImportedStatus(string tag, long contextId, XElement status, XElement notat, Func<string, string> dentist, string priority)
        {
            return new XElement(tag, new XElement("kontekstId", contextId), new XElement("sksCode", V(status, "art")),
                V(notat, "beskrivelse") != null ? new XElement("note", V(notat, "beskrivelse")) : null,
                new XElement("prioritet", priority ?? "0"),
                new XElement("dokumenteret", V(status, "dokumenteret") ?? Now()), new XElement("dokumenteretAf", dentist(V(status, "dokumenteretAf")) ?? "0"),
                V(status, "besluttet") != null ? new XElement("besluttet", V(status, "besluttet")) : null,
                V(status, "besluttetAf") != null ? new XElement("besluttetAf", dentist(V(status, "besluttetAf"))) : null);
        }

        /// <summary>
        /// JournalImportStatus: the stored import jobs of the patient (patientId, the CPR number).
        /// </summary>
        public List<XElement> ImportStatus(XElement body)
        {
            XElement request = body.Element(TAG_IMPORT_STATUS) ?? body;
            return stores[TAG_IMPORT_STATUS].Records.Where(j => Matcher.SameValue(V(j, "patientId") ?? "", V(request, "patientId") ?? "")).ToList();
        }

        /// <summary>
        /// CheckSKSList: the sent checkSKS with, in its sksList, only the codes that no stored code
        /// holds (journalSymbol klassId, lokation fokusKlassId and lateralitetKlassId); empty when all
        /// are known, as the journal import requires.
        /// </summary>
        public XElement CheckCodes(XElement body)
        {
            XElement check = body.Element("checkSKS") ?? body;
            HashSet<string> known = new HashSet<string>(stores["journalSymbol"].Records.Select(s => V(s, "klassId"))
                .Concat(stores["lokation"].Records.SelectMany(l => new[] { V(l, "fokusKlassId"), V(l, "lateralitetKlassId") })).Where(c => c != null), StringComparer.OrdinalIgnoreCase);
            return new XElement("checkSKS", new XElement("sksList", string.Join(",", IdsOf(check, "sksList").Where(c => !known.Contains(c)))));
        }

        /// <summary>
        /// JournalInvalidateGepjID: the sent journalEntry's patient's stored journalEntry records of
        /// its diagnose (diagGepjId, with the interventions and materials entered on it), else of its
        /// intervention (interventGepjId), leave the journal (a fault entry, no longer shown).
        /// </summary>
        public List<XElement> InvalidateEntries(XElement body)
        {
            XElement entry = body.Element("journalEntry") ?? body;
            string field = Positive(V(entry, "diagGepjId")) ? "diagGepjId" : "interventGepjId";
            EntityStore store = stores["journalEntry"];
            List<XElement> removed = store.Records.Where(e => Matcher.SameValue(V(e, "patientId") ?? "", V(entry, "patientId") ?? "")
                && Positive(V(entry, field)) && Matcher.SameValue(V(e, field) ?? "", V(entry, field))).ToList();
            removed.ForEach(e => store.Records.Remove(e));
            store.Save();
            return removed;
        }

        /// <summary>
        /// FindSchemaDatas: the configuration of the stored schema definitions that meet the criteria
        /// (the id the designer (M4040) saved it under), as schemaData (id, configData).
        /// </summary>
        public List<XElement> SchemaData(List<XElement> criteria)
        {
            EntityStore definitions = stores["schemaDefinition"];
            return definitions.Records.Where(d => Matcher.Matches(d, criteria, definitions))
                .Select(d => new XElement("schemaData", new XAttribute(EntityStore.STAMP, EntityStore.StampOf(d)), new XElement("id", V(d, "id")), new XElement("configData", V(d, "configData") ?? ""))).ToList();
        }

        /// <summary>
        /// CreateSchemaDefinition: a created schema definition sent without sKSKode (a new schema of
        /// the designer M4040, an import that drops the codes) gets a new code, TMSD and the next
        /// number (TMSD is one of the prefixes of the codes 024 DQGenerator.ExportXML drops as given
        /// here; number chosen), and a journal symbol of it (type TMTAA24, the schemas' result codes;
        /// its term the schema's name), under which its results are filed.
        /// </summary>
        public void GiveSchemaCodes(List<XElement> created)
        {
            EntityStore definitions = stores["schemaDefinition"];
            EntityStore symbols = stores["journalSymbol"];
            foreach (XElement schema in created.Where(d => string.IsNullOrEmpty(V(d, "sKSKode"))))
            {
                int next = definitions.Records.Select(d => V(d, "sKSKode")).Concat(symbols.Records.Select(j => V(j, "klassId")))
                    .Select(c => c != null && c.StartsWith("TMSD") && int.TryParse(c.Substring(4), out int n) ? n : 0).DefaultIfEmpty(0).Max() + 1;
                string code = "TMSD" + next.ToString("000", CultureInfo.InvariantCulture);
                EntityStore.SetField(schema, "sKSKode", code);
                symbols.Put(new string[0], new XElement("journalSymbol", new XElement("type", "TMTAA24"), new XElement("klassId", code),
                    new XElement("begreb", V(schema, "name") ?? code), new XElement("shortname"), new XElement("synonym"), new XElement("isUsed", "1"), new XElement("isStandardSKSCode", "0")));
            }
            definitions.Save();
            symbols.Save();
        }

        private XElement FindJournal(string entityId)
        {
            return stores[TAG_JOURNAL].Records.FirstOrDefault(j => Matcher.SameValue(EntityStore.Value(j, ITEM_ENTITY_ID) ?? "", entityId));
        }

        private static IEnumerable<string> IdsOf(XElement item, string field)
        {
            return (V(item, field) ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries).Select(i => i.Trim());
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
