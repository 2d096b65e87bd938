/*
 * Criteria object for event queries; adds nothing to the patient-event base criteria.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.General;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Event.DL
{
	public class EventCriteriaObject : PatientEventCriteriaObject
	{
		public EventCriteriaObject()
			: base()
		{ }
	}
}
