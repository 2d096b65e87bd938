// Stand-in for DKAL, the public service that delivers the clients' service messages (NemSMS) and
// digital post: the application server hands each new sending (dKALSending) on to it at once.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace AppServer
{
    public static class Dkal
    {
        /// <summary>
        /// Records each sending as delivered: its serialized message (field sending) is written to
        /// dkal/&lt;sendingId&gt;.xml in the data folder, and the sending gets processedDate now and
        /// sendingStatusCode 200, which the clients' message lists show as sent.
        /// </summary>
        public static void Deliver(Stores stores, List<XElement> sendings)
        {
            string folder = Path.Combine(stores.Folder, "dkal");
            Directory.CreateDirectory(folder);
            foreach (XElement sending in sendings)
            {
                File.WriteAllText(Path.Combine(folder, EntityStore.Value(sending, "sendingId") + ".xml"), EntityStore.Value(sending, "sending") ?? "");
                EntityStore.SetField(sending, "processedDate", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture));
                EntityStore.SetField(sending, "sendingStatusCode", "200");
            }
            stores["dKALSending"].Save();
        }

        /// <summary>
        /// Marks the document of each new link of a sending to a document (dKALSendingDocumentStoreRelation)
        /// as sent to the digital mailbox: its current status, the first, gets sentToNemSMS now and
        /// sentToNemSMSBy the user's dentistId, which the document store shows and asks about before
        /// sending it again.
        /// </summary>
        public static void MarkSent(Stores stores, List<XElement> relations, string dentistId)
        {
            foreach (XElement relation in relations)
            {
                XElement document = stores["documentStore"].Records.FirstOrDefault(d => EntityStore.Value(d, "documentId") == EntityStore.Value(relation, "documentId"));
                XElement status = document?.Element("status")?.Elements().FirstOrDefault();
                if (status != null)
                {
                    status.SetElementValue("sentToNemSMS", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture));
                    status.SetElementValue("sentToNemSMSBy", dentistId);
                    document.SetAttributeValue(EntityStore.STAMP, EntityStore.NextStamp());
                }
            }
            stores["documentStore"].Save();
        }

        /// <summary>
        /// A child or parent as the server answers it: subscribed to service messages
        /// (isDKALSMSSubscriber) and to digital post (isDKALMailSubscriber) as DKAL's register of
        /// subscriptions says, the file dkal/subscribers.xml in the data folder, written by hand
        /// (&lt;subscribers&gt;&lt;subscriber cpr="0101801234" nemSMS="1" digitalPost="1"/&gt;...);
        /// a CPR number it does not list has neither.
        /// </summary>
        public static XElement WithSubscriptions(Stores stores, XElement record)
        {
            string file = Path.Combine(stores.Folder, "dkal", "subscribers.xml");
            string cpr = Digits(EntityStore.Value(record, "cpr"));
            XElement subscriber = File.Exists(file) && cpr.Length > 0
                ? XElement.Load(file).Elements("subscriber").FirstOrDefault(s => Digits((string)s.Attribute("cpr")) == cpr) : null;
            XElement answered = new XElement(record);
            answered.SetElementValue("isDKALSMSSubscriber", subscriber != null && (string)subscriber.Attribute("nemSMS") == "1" ? 1 : 0);
            answered.SetElementValue("isDKALMailSubscriber", subscriber != null && (string)subscriber.Attribute("digitalPost") == "1" ? 1 : 0);
            return answered;
        }

        private static string Digits(string text)
        {
            return new string((text ?? "").Where(char.IsDigit).ToArray());
        }
    }
}
