using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Text;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.NemSMS.BM;
using PrireRel.NemSMS.DL;
using PrireRel.NemSMS.DL.Entities;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// Digital post (NemSMS/DKAL) as the child and parent records and the event list see it: the
	/// event type that incoming digital post is logged under, whether such events have had
	/// their documents saved to the document store, and the sendings of service messages and digital
	/// post letters (M1110, M1120), which the server hands on to DKAL.
	/// </summary>
	public class NemSMSHelper : AbstractNemSMSHelper
	{
		private NemSMSKeywordHelper keywords;

		public NemSMSHelper() : base(DataManagerFactory.keywordManager)
		{
			keywords = new NemSMSKeywordHelper(DataManagerFactory.keywordManager);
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
				if (DataManagerFactory.patientEventDocumentStoreRelationManager.GetDataList(eventFilter).Count == 0)
					return false;
			}
			return true;
		}

		/// <summary>
		/// Opens the documents of the digital post that the event tells of. Documents already saved
		/// for the event are fetched from the document store; otherwise the message's main document
		/// and attachments are written to the temp folder and opened, and when the event is linked
		/// to a child or parent they are saved among its documents and linked to the event and
		/// the message.
		/// </summary>
		public void OpenAndSaveDocumentsFromEvent(PatientEventObject patientEvent, bool saveToDocumentStore)
		{
			Keyword settings = DataManagerFactory.keywordManager.GlobalSettings;
			PrireRel.Framework.WebDav dav = new PrireRel.Framework.WebDav(DataManagerFactory.documentStoreDataManager, settings.GetItemValue("WebDavURL"), settings.GetItemValue("WebDavProtectedURL"), settings.GetItemValue("Domain"), DataManagerFactory.serverLogDataManager, settings.GetItemValue("disableWebDavProperties") != "");
			SingleFieldFilter eventFilter = new SingleFieldFilter(PatientEventDocumentStoreRelationObject.ITEM_EVENT_ID, patientEvent.EventId.ToString());
			DataList relations = DataManagerFactory.patientEventDocumentStoreRelationManager.GetDataList(eventFilter);
			if (relations.Count > 0)
			{
				foreach (PatientEventDocumentStoreRelationObject relation in relations)
				{
					DocumentStoreObject document = (DocumentStoreObject)DataManagerFactory.documentStoreDataManager.GetObjectByID(relation.DocumentId.ToString());
					if (document != null)
						dav.DownloadFileToLocalHost(document);
				}
				return;
			}

			SingleFieldFilter messageFilter = new SingleFieldFilter(DKALIncomingMessageDataObject.ITEM_NOTIFICATION_EVENT_ID, patientEvent.EventId.ToString());
			DataList messages = DataManagerFactory.DKALIncomingMessageDataManager.GetDataList(messageFilter);
			if (messages.Count == 0)
				throw new ApplicationException("Der er ingen digital post knyttet til hændelsen.");
			DKALIncomingMessageDataObject message = (DKALIncomingMessageDataObject)messages[0];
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
					PrireRel.Framework.UploadResult result = dav.UploadFileToWebDavServer(filePath, patientEvent.EntityId.Value.ToString(), meddelelse.MeddelelseTitelTekst, "Digital post", false);
					if (!result.Success)
						throw new ApplicationException("Dokumentet kunne ikke gemmes i dokumentarkivet. Følgende fejl blev fundet: " + result.Msg);
					PatientEventDocumentStoreRelationObject eventRelation = new PatientEventDocumentStoreRelationObject();
					eventRelation.EventId = patientEvent.EventId;
					eventRelation.DocumentId = result.Document.DocumentId;
					DataManagerFactory.patientEventDocumentStoreRelationManager.Create(eventRelation);
					DKALMessagePickupDocumentStoreRelationObject messageRelation = new DKALMessagePickupDocumentStoreRelationObject();
					messageRelation.DocumentId = result.Document.DocumentId;
					messageRelation.MessagePickupId = message.MessagePickupId;
					DataManagerFactory.DKALMessagePickupDocumentStoreRelationManager.Create(messageRelation);
				}
				Process.Start(filePath);
			}
		}

		/// <summary>
		/// A service message (NemSMS) with the text to each recipient, filed under the CPR number
		/// of the child or parent it is about.
		/// </summary>
		public List<DKALOutgoingMessageDataObject> CreateSmsMessage(string cpr, List<string> recipientCprs, string text, int userId)
		{
			List<DKALOutgoingMessageDataObject> messages = new List<DKALOutgoingMessageDataObject>();
			foreach (string recipientCpr in recipientCprs)
			{
				AfsendelseType sending = NewSending(recipientCpr, MeddelelseTypeNavnType.serviceBesked);
				sending.MeddelelseServicebeskedTekst = text;
				messages.Add(CreateOutgoingMessage(DataManagerFactory.DKALOutgoingMessageDataManager, cpr, keywords.SMSSendingSystemId, sending, userId));
			}
			return messages;
		}

		/// <summary>
		/// A digital post letter to each recipient with the file as its content, titled with the
		/// subject; a reply continues the thread of the message answered.
		/// </summary>
		public List<DKALOutgoingMessageDataObject> CreateDocumentMessage(string cpr, List<string> recipientCprs, string subject, string filePath, string threadId, int userId)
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
				sending.MeddelelseTraadIdentifikator = threadId;
				messages.Add(CreateOutgoingMessage(DataManagerFactory.DKALOutgoingMessageDataManager, cpr, keywords.MailSendingSystemId, sending, userId));
			}
			return messages;
		}
	}
}
