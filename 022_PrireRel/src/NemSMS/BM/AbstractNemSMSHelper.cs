namespace PrireRel.NemSMS.BM {
    using System;
    using System.IO;
    using System.Text;
    using PrireRel.NemSMS.DL;
    using PrireRel.NemSMS.DL.Entities;

    /// <summary>
    /// Base of the clients' NemSMS helpers: the county settings of a setup that sends for several
    /// counties (each county's DKAL keywords then carry its code as suffix, see NemSMSKeywordHelper).
    /// </summary>
    public abstract class AbstractNemSMSHelper {
        protected PrireRel.General.KeywordManager keywordManager;

        protected AbstractNemSMSHelper(PrireRel.General.KeywordManager kwm) {
            this.keywordManager = kwm;
        }

        public static bool MultiCountyIsEnabled(PrireRel.General.KeywordManager kwm) {
            PrireRel.General.Keyword kw = kwm.GetKeyword("DKALSystemID");
            return kw != null && !String.IsNullOrEmpty(kw.GetItemValue("Flere kommuner"));
        }

        public int? DefaultCountyCode {
            get {
                PrireRel.General.Keyword kw = this.keywordManager.GetKeyword("DKALSystemID");
                int countyCode;
                if (kw != null && Int32.TryParse(kw.GetItemValue("Standardkommune"), out countyCode)) {
                    return countyCode;
                }
                return null;
            }
        }

        /// <summary>
        /// A new sending of the type to the recipient: a company (digital post to a clinic, M1110) is
        /// named by its 8-digit CVR number, a person by the CPR number.
        /// </summary>
        protected static AfsendelseType NewSending(string recipientCpr, MeddelelseTypeNavnType type) {
            AfsendelseType sending = new AfsendelseType();
            sending.MeddelelseIdentifikator = Guid.NewGuid().ToString();
            sending.MeddelelseTypeNavn = type;
            sending.AfsendelseDatoTid = DateTime.Now;
            sending.AfsendelseModtager = new SlutbrugerIdentitetType();
            if (recipientCpr.Length == 8)
                sending.AfsendelseModtager.CVRnummerIdentifikator = recipientCpr;
            else
                sending.AfsendelseModtager.CPRnummerIdentifikator = recipientCpr;
            return sending;
        }

        /// <summary>
        /// Stores the sending, filed under the CPR number, on the server, which hands it on to DKAL.
        /// It is kept as XML declared UTF-8, as the message lists read it back; written through a
        /// string, NemSMSSerializer would declare UTF-16.
        /// </summary>
        protected static DKALOutgoingMessageDataObject CreateOutgoingMessage(DKALOutgoingMessageDataManager manager, string cpr, string senderId, AfsendelseType sending, int userId) {
            DKALOutgoingMessageDataObject message = new DKALOutgoingMessageDataObject();
            message.Cpr = cpr;
            message.SenderId = senderId;
            message.MessageId = sending.MeddelelseIdentifikator;
            using (MemoryStream stream = new MemoryStream()) {
                using (StreamWriter writer = new StreamWriter(stream, new UTF8Encoding(false))) {
                    new System.Xml.Serialization.XmlSerializer(typeof(AfsendelseType)).Serialize(writer, sending);
                }
                message.Sending = Encoding.UTF8.GetString(stream.ToArray());
            }
            message.CreatedBy = userId;
            message.CreatedDate = DateTime.Now;
            return (DKALOutgoingMessageDataObject)manager.Create(message);
        }

        /// <summary>
        /// Writes a received document or attachment to the temp folder under its name and format.
        /// </summary>
        protected static string WriteTempFile(string name, string fileFormat, byte[] content) {
            string fileName = (string.IsNullOrEmpty(name) ? Guid.NewGuid().ToString() : name);
            if (!string.IsNullOrEmpty(fileFormat) && !fileName.EndsWith("." + fileFormat, StringComparison.OrdinalIgnoreCase))
                fileName += "." + fileFormat;
            foreach (char invalid in Path.GetInvalidFileNameChars())
                fileName = fileName.Replace(invalid, '_');
            string filePath = Path.Combine(Path.GetTempPath(), fileName);
            File.WriteAllBytes(filePath, content);
            return filePath;
        }
    }
}
