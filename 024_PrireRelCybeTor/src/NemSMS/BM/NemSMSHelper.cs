using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Text;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.NemSMS.BM;
using PrireRel.NemSMS.DL;
using PrireRel.NemSMS.DL.Entities;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.NemSMS.BM
{
    /// <summary>
    /// Sends service messages (SMS) and digital post through DKAL: each recipient gets one
    /// outgoing sending, stored on the server, which passes it on. The sending systems come from
    /// the DKAL keywords.
    /// </summary>
    public class NemSMSHelper : AbstractNemSMSHelper
    {
        private NemSMSKeywordHelper keywords;

        public NemSMSHelper() : base(DataManagerFactory.KeywordDataManager)
        {
            keywords = new NemSMSKeywordHelper(DataManagerFactory.KeywordDataManager);
        }

        /// <summary>
        /// The patient event type of incoming digital post (keyword patientEventType).
        /// </summary>
        public int EventTypeIdForDigitalPost
        {
            get { return keywords.EventTypeIdForDigitalPost; }
        }

        /// <summary>
        /// True when every digital-post event among the given ones is linked to a document of the
        /// document store; events of other types are not looked at.
        /// </summary>
        public bool AllDigitalPostEventsAreSavedToDocumentStore(IEnumerable<PatientEventObject> events)
        {
            foreach (PatientEventObject patientEvent in events)
            {
                if (patientEvent.Type != EventTypeIdForDigitalPost)
                    continue;
                SingleFieldFilter eventFilter = new SingleFieldFilter(PatientEventDocumentStoreRelationObject.ITEM_EVENT_ID, patientEvent.EventId.ToString());
                if (DataManagerFactory.PatientEventDocumentStoreRelationManager.GetDataList(eventFilter).Count == 0)
                    return false;
            }
            return true;
        }

        public List<DKALOutgoingMessageDataObject> CreateSmsMessage(string cpr, List<string> recipientCprs, string message, int userId)
        {
            List<DKALOutgoingMessageDataObject> messages = new List<DKALOutgoingMessageDataObject>();
            foreach (string recipientCpr in recipientCprs)
            {
                AfsendelseType sending = NewSending(recipientCpr, MeddelelseTypeNavnType.serviceBesked);
                sending.MeddelelseServicebeskedTekst = message;
                messages.Add(CreateOutgoingMessage(DataManagerFactory.DKALOutgoingMessageDataManager, cpr, keywords.SMSSendingSystemId, sending, userId));
            }
            return messages;
        }

        /// <summary>
        /// Digital post with the file as its content, titled with the subject. When replies are
        /// allowed the recipient may answer, otherwise not.
        /// </summary>
        public List<DKALOutgoingMessageDataObject> CreateDocumentMessage(string cpr, List<string> recipientCprs, string subject, string filePath, bool allowReply, int userId)
        {
            byte[] content = File.ReadAllBytes(filePath);
            List<DKALOutgoingMessageDataObject> messages = new List<DKALOutgoingMessageDataObject>();
            foreach (string recipientCpr in recipientCprs)
            {
                AfsendelseType sending = NewSending(recipientCpr, MeddelelseTypeNavnType.meddelelse);
                sending.MeddelelseTitelTekst = subject;
                sending.MeddelelseIndholdData = content;
                sending.IndholdStoerrelseMaal = content.Length.ToString();
                sending.FilformatNavn = Path.GetExtension(filePath).TrimStart('.');
                sending.MeddelelseSvarTypeNavn = allowReply ? MeddelelseSvarTypeNavnType.standard : MeddelelseSvarTypeNavnType.ikkeMuligt;
                messages.Add(CreateOutgoingMessage(DataManagerFactory.DKALOutgoingMessageDataManager, cpr, keywords.MailSendingSystemId, sending, userId));
            }
            return messages;
        }

        /// <summary>
        /// Writes the text to a file of that name in the temp folder and returns its path.
        /// </summary>
        public string SaveToTempFile(string text, string fileName)
        {
            string filePath = Path.Combine(Path.GetTempPath(), fileName);
            File.WriteAllText(filePath, text, Encoding.UTF8);
            return filePath;
        }

        /// <summary>
        /// Stores the file among the patient's documents and links it to each sending. Returns the
        /// error text, or null when all went well.
        /// </summary>
        public string AddToDocumentStoreAndAssociateWithSentMessages(int patientId, string filePath, string description, string documentType, List<DKALOutgoingMessageDataObject> messages)
        {
            Keyword settings = DataManagerFactory.KeywordDataManager.GlobalSettings;
            WebDav dav = new WebDav(DataManagerFactory.DocumentStoreDataManager, settings.GetItemValue("WebDavURL"), settings.GetItemValue("WebDavProtectedURL"), settings.GetItemValue("Domain"), DataManagerFactory.ServerLogDataManager, settings.GetItemValue("disableWebDavProperties") != "");
            UploadResult result = dav.UploadFileToWebDavServer(filePath, patientId.ToString(), description, documentType, false);
            if (!result.Success)
            {
                return "Dokumentet kunne ikke gemmes i dokumentarkivet. Følgende fejl blev fundet: " + result.Msg;
            }
            foreach (DKALOutgoingMessageDataObject message in messages)
            {
                DKALSendingDocumentStoreRelationObject relation = new DKALSendingDocumentStoreRelationObject();
                relation.SendingId = message.SendingId;
                relation.DocumentId = result.Document.DocumentId;
                DataManagerFactory.DKALSendingDocumentStoreRelationDataManager.Create(relation);
            }
            return null;
        }

        /// <summary>
        /// Opens the documents of the digital post that the event tells of. Documents already saved
        /// for the event are fetched from the document store; otherwise the message's main document
        /// and attachments are written to the temp folder and opened, and when the event is linked
        /// to a patient they are saved among the patient's documents and linked to the event and
        /// the message.
        /// </summary>
        public void OpenAndSaveDocumentsFromEvent(PatientEventObject patientEvent, bool saveToDocumentStore)
        {
            Keyword settings = DataManagerFactory.KeywordDataManager.GlobalSettings;
            WebDav dav = new WebDav(DataManagerFactory.DocumentStoreDataManager, settings.GetItemValue("WebDavURL"), settings.GetItemValue("WebDavProtectedURL"), settings.GetItemValue("Domain"), DataManagerFactory.ServerLogDataManager, settings.GetItemValue("disableWebDavProperties") != "");
            SingleFieldFilter eventFilter = new SingleFieldFilter(PatientEventDocumentStoreRelationObject.ITEM_EVENT_ID, patientEvent.EventId.ToString());
            DataList relations = DataManagerFactory.PatientEventDocumentStoreRelationManager.GetDataList(eventFilter);
            if (relations.Count > 0)
            {
                foreach (PatientEventDocumentStoreRelationObject relation in relations)
                {
                    DocumentStoreObject document = (DocumentStoreObject)DataManagerFactory.DocumentStoreDataManager.GetObjectByID(relation.DocumentId.ToString());
                    if (document != null)
                        dav.DownloadFileToLocalHost(document);
                }
                return;
            }

            DKALIncomingMessageDataObject message = GetIncomingMessage(patientEvent);
            if (message == null)
                throw new ApplicationException("Der er ingen digital post knyttet til hændelsen.");
            MeddelelseType meddelelse = NemSMSSerializer.Deserialize<MeddelelseType>(message.Message, Encoding.UTF8);
            List<string> filePaths = new List<string>();
            if (meddelelse.MeddelelseIndholdData != null)
                filePaths.Add(WriteTempFile(meddelelse.MeddelelseTitelTekst, meddelelse.FilformatNavn, meddelelse.MeddelelseIndholdData));
            if (meddelelse.VedhaeftningSamling != null)
            {
                foreach (VedhaeftningType attachment in meddelelse.VedhaeftningSamling)
                {
                    if (attachment.VedhaeftningIndholdData != null)
                        filePaths.Add(WriteTempFile(attachment.VedhaeftningNavn, attachment.FilformatNavn, attachment.VedhaeftningIndholdData));
                }
            }

            foreach (string filePath in filePaths)
            {
                if (saveToDocumentStore)
                {
                    UploadResult result = dav.UploadFileToWebDavServer(filePath, patientEvent.EntityId.Value.ToString(), meddelelse.MeddelelseTitelTekst, "Digital post", false);
                    if (!result.Success)
                        throw new ApplicationException("Dokumentet kunne ikke gemmes i dokumentarkivet. Følgende fejl blev fundet: " + result.Msg);
                    PatientEventDocumentStoreRelationObject eventRelation = new PatientEventDocumentStoreRelationObject();
                    eventRelation.EventId = patientEvent.EventId;
                    eventRelation.DocumentId = result.Document.DocumentId;
                    DataManagerFactory.PatientEventDocumentStoreRelationManager.Create(eventRelation);
                    DKALMessagePickupDocumentStoreRelationObject messageRelation = new DKALMessagePickupDocumentStoreRelationObject();
                    messageRelation.DocumentId = result.Document.DocumentId;
                    messageRelation.MessagePickupId = message.MessagePickupId;
                    DataManagerFactory.DKALMessagePickupDocumentStoreRelationDataManager.Create(messageRelation);
                }
                Process.Start(filePath);
            }
        }

        /// <summary>
        /// Opens the NemSMS editor (M1110) with a reply to the digital post that the event tells
        /// of, for the patient the event is linked to.
        /// </summary>
        public void LaunchEditorReplyToDigitalPostEvent(PatientEventObject patientEvent)
        {
            DKALIncomingMessageDataObject message = GetIncomingMessage(patientEvent);
            if (message == null)
                throw new ApplicationException("Der er ingen digital post knyttet til hændelsen.");
            FunctionArguments args = new FunctionArguments();
            args.Add("patientObject", DataManagerFactory.PatientDataManager.GetObjectByID(patientEvent.EntityId.Value.ToString()));
            args.Add("replyToMessage", message);
            PrireRel.CybeTor.Framework.Statics.UIPLinker.LaunchUIP(new LaunchFunctionEventAgrs("M1110", args));
        }

        private static DKALIncomingMessageDataObject GetIncomingMessage(PatientEventObject patientEvent)
        {
            SingleFieldFilter eventFilter = new SingleFieldFilter(DKALIncomingMessageDataObject.ITEM_NOTIFICATION_EVENT_ID, patientEvent.EventId.ToString());
            DataList messages = DataManagerFactory.DKALIncomingMessageDataManager.GetDataList(eventFilter);
            return messages.Count > 0 ? (DKALIncomingMessageDataObject)messages[0] : null;
        }
    }
}
