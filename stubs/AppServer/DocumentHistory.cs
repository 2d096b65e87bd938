// Stand-in for the application server's computed history of a document of the document store
// (022 DocumentStoreHistoryComputedManager.FindDocumentStoreHistoriesComputed).
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public static class DocumentHistory
    {
        /// <summary>The status texts of 024 DocumentStoreViewFormat.ResolveStatusText.</summary>
        private static readonly string[] StatusTexts = { "Nyt", "Godkendt", "Slettet", "Fejl" };

        /// <summary>
        /// One documentStoreHistoryComputed per status entry (documentStoreStatus) of the stored
        /// documentStore with the sent documentId: when (documented), by whom (documentedBy and the
        /// dentist's initials) and the status (statusId, statusDescription).
        /// </summary>
        public static List<XElement> Find(Stores stores, CommandInfo info, XElement body)
        {
            string documentId = body.Descendants("documentId").FirstOrDefault()?.Value ?? "";
            XElement document = stores["documentStore"].Records.FirstOrDefault(d => Matcher.SameValue(EntityStore.Value(d, "documentId") ?? "", documentId));
            if (document == null)
            {
                return new List<XElement>();
            }
            return document.Descendants("documentStoreStatus").Select(s =>
            {
                string by = EntityStore.Value(s, "documentedBy") ?? "";
                XElement dentist = stores["dentist"].Records.FirstOrDefault(d => Matcher.SameValue(EntityStore.Value(d, "dentistId") ?? "", by));
                int.TryParse(EntityStore.Value(s, "documentStoreStatusId"), out int statusId);
                return new XElement(info.Entity, document.Attributes(),
                    new XElement("documentId", documentId),
                    new XElement("documented", EntityStore.Value(s, "documented")),
                    new XElement("documentedBy", by),
                    new XElement("documentedByInitials", dentist != null ? EntityStore.Value(dentist, "initials") : ""),
                    new XElement("statusId", statusId),
                    new XElement("statusDescription", statusId >= 0 && statusId < StatusTexts.Length ? StatusTexts[statusId] : ""),
                    new XElement("recipient", ""),
                    new XElement("sender", ""));
            }).ToList();
        }
    }
}
