using System.Collections.Generic;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.NemSMS.BM;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Framework
{
	/// <summary>
	/// Digital post (NemSMS/DKAL) as the child and parent records and the event list see it: the
	/// event type that incoming digital post is logged under, and whether such events have had
	/// their documents saved to the document store.
	/// </summary>
	public class NemSMSHelper
	{
		private NemSMSKeywordHelper keywords;

		public NemSMSHelper()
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
	}
}
