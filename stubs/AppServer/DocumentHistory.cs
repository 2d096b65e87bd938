// Stand-in for the application server's computed history of a stored document (the document store's
// FindDocumentStoreHistoriesComputed, shown by the child-health client's M110): one row per status
// that the document has had, from its stored status list.
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public static class DocumentHistory
    {
        /// <summary>The texts of the document statuses (documentStoreStatusId 0-3) that the client lists.</summary>
        private static readonly string[] StatusTexts = { "Nyt", "Godkendt", "Slettet", "Fejl" };

        /// <summary>
        /// The rows of the stored document with the criteria's documentId, newest status first: when
        /// the status was given (decided, else documented), by whom (decidedBy, else documentedBy, with
        /// that dentist's initials), the status and its text.
        /// </summary>
        public static List<XElement> Rows(Stores stores, XElement criteria)
        {
            string documentId = EntityStore.Value(criteria, "documentId");
            XElement document = stores["documentStore"].Records.FirstOrDefault(d => EntityStore.Value(d, "documentId") == documentId);
            List<XElement> rows = new List<XElement>();
            if (document == null)
            {
                return rows;
            }
            foreach (XElement status in document.Element("status")?.Elements() ?? Enumerable.Empty<XElement>())
            {
                string by = Given(status, "decidedBy", "documentedBy");
                XElement dentist = stores["dentist"].Records.FirstOrDefault(d => EntityStore.Value(d, "dentistId") == by);
                int.TryParse(EntityStore.Value(status, "documentStoreStatusId"), out int statusId);
                rows.Add(new XElement("documentStoreHistoryComputed",
                    new XElement("documentId", documentId),
                    new XElement("documentedBy", by),
                    new XElement("documented", Given(status, "decided", "documented")),
                    new XElement("statusId", statusId),
                    new XElement("statusDescription", statusId >= 0 && statusId < StatusTexts.Length ? StatusTexts[statusId] : ""),
                    new XElement("documentedByInitials", dentist != null ? EntityStore.Value(dentist, "initials") : ""),
                    new XElement("recipient", ""),
                    new XElement("sender", "")));
            }
            return rows;
        }

        private static string Given(XElement status, string field, string otherwise)
        {
            string value = EntityStore.Value(status, field);
            return string.IsNullOrEmpty(value) ? EntityStore.Value(status, otherwise) ?? "" : value;
        }
    }
}
