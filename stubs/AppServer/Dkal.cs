// Stand-in for DKAL, the public service that delivers the clients' service messages (NemSMS) and
// digital post: the application server hands each new sending (dKALSending) on to it at once.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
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
    }
}
