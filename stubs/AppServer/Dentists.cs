// Stand-in for the application server: the answers about dentists (the users) that it computes from
// its stores: a dentist with its clinic relations, and the check of a journal file's clinicians.
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public class Dentists
    {
        public const string STORE_RELATION = "dentistClinicRelation";

        private readonly Stores stores;

        public Dentists(Stores stores)
        {
            this.stores = stores;
        }

        /// <summary>
        /// A dentist as the server answers it: with dentistClinicRelations, one dentistClinicRelation
        /// (dentistId, clinicId, type) per stored relation of a clinic (022 DentistManager's form: one
        /// record per clinic, its types and dentistIds joined by ';' in the same order) that names
        /// the dentist; an empty list for a dentist of no clinic.
        /// </summary>
        public XElement WithClinicRelations(XElement dentist)
        {
            string dentistId = EntityStore.Value(dentist, "dentistId") ?? "";
            XElement relations = new XElement("dentistClinicRelations");
            foreach (XElement clinic in stores[STORE_RELATION].Records)
            {
                string[] ids = (EntityStore.Value(clinic, "dentistId") ?? "").Split(';');
                string[] types = (EntityStore.Value(clinic, "type") ?? "").Split(';');
                for (int i = 0; i < ids.Length; i++)
                {
                    if (ids[i].Trim().Length > 0 && Matcher.SameValue(ids[i], dentistId))
                    {
                        relations.Add(new XElement(STORE_RELATION,
                            new XElement("dentistId", ids[i].Trim()),
                            new XElement("clinicId", EntityStore.Value(clinic, "clinicId")),
                            new XElement("type", i < types.Length ? types[i].Trim() : "")));
                    }
                }
            }
            XElement answered = new XElement(dentist);
            answered.Elements("dentistClinicRelations").Remove();
            answered.Add(relations);
            return answered;
        }

        /// <summary>
        /// CheckBehandlerList: the sent checkBehandler with, in its behandlerList, only the clinicians
        /// of a journal file that no stored dentist matches by authorizationId (the id that a journal
        /// export requires of each clinician); an empty list when all are known.
        /// </summary>
        public XElement CheckBehandler(XElement body)
        {
            IEnumerable<XElement> sent = body.Descendants("behandlerList").Elements("dentist");
            List<string> known = stores[XmlProtocol.STORE_DENTIST].Records.Select(d => EntityStore.Value(d, "authorizationId") ?? "")
                .Where(a => a.Trim().Length > 0).ToList();
            return new XElement("checkBehandler", new XElement("behandlerList",
                sent.Where(d => !known.Any(a => Matcher.SameValue(a, EntityStore.Value(d, "authorizationId") ?? "")))
                    .Select(d => new XElement(d))));
        }
    }
}
