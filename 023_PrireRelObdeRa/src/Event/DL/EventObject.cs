/*
 * Event record that extends the patient event with person CPR, person name, clinic name and school
 * name. Each value is stored in the base Items collection under its ITEM_ key, and the same key
 * names its database field.
 */
using PrireRel.Data;
using PrireRel.General;

namespace PrireRel.ObdeRa.Event.DL
{
	public class EventObject : PatientEventObject
	{
		public const string ITEM_PERSON_CPR = "personCpr";
		public const string ITEM_PERSON_NAME = "personName";
		public const string ITEM_CLINIC_NAME = "clinicName";
		public const string ITEM_SCHOOL_NAME = "schoolName";

		[DatabaseFieldAttribute(ITEM_PERSON_CPR)]
		public string PersonCpr
		{
			// A null stored value casts to null; EventsViewFormat shows a null CPR as "-".
			get { return ((string)(base.Items[ITEM_PERSON_CPR])); }
			set { base.Items[ITEM_PERSON_CPR] = value; }
		}

		[DatabaseFieldAttribute(ITEM_PERSON_NAME)]
		public string PersonName
		{
			get { return ((string)(base.Items[ITEM_PERSON_NAME])); }
			set { base.Items[ITEM_PERSON_NAME] = value; }
		}

		[DatabaseFieldAttribute(ITEM_CLINIC_NAME)]
		public string ClinicName
		{
			get { return ((string)(base.Items[ITEM_CLINIC_NAME])); }
			set { base.Items[ITEM_CLINIC_NAME] = value; }
		}

		[DatabaseFieldAttribute(ITEM_SCHOOL_NAME)]
		public string SchoolName
		{
			get { return ((string)(base.Items[ITEM_SCHOOL_NAME])); }
			set { base.Items[ITEM_SCHOOL_NAME] = value; }
		}
	}
}
