namespace PrireRel.General
{
	using System;
	using PrireRel.Data;

	/// <summary>
	/// An event registered on a patient (or on no one yet), e.g. an incoming digital letter,
	/// with its current state.
	/// </summary>
	public class PatientEventObject : DataObject
	{
		/// <summary>
		/// The patientEventType keyword values of the events the dental client creates itself: a
		/// referral, and a patient's arrival at and departure from a clinic.
		/// </summary>
		public enum EventType
		{
			henvisning = 1,
			atArrival = 2,
			atDeparture = 3
		}

		public const string XMLTAG_ENTITY			= "patientEvent";
		public const string ITEM_EVENTID		= "eventId";
		public const string ITEM_ENTITYID		= "entityId";
		public const string ITEM_TYPE		= "type";
		public const string ITEM_TEXT		= "text";
		public const string ITEM_TIMESTAMP		= "timeStamp";
		public const string ITEM_CLINICID		= "clinicId";
		public const string ITEM_PATIENTCPR		= "patientCpr";
		public const string ITEM_PATIENTNAME		= "patientName";
		public const string ITEM_CURRENTSTATETEXT		= "currentStateText";
		public const string ITEM_CURRENTSTATEDATE		= "currentStateDate";
		public const string ITEM_CURRENTSTATEUSERNAME		= "currentStateUserName";
		public const string ITEM_ARCHIVED		= "archived";

		public PatientEventObject()
		{
		}

		#region Object properties
		public override string UniqueKey
		{
			get { return EventId.ToString(); }
			set { EventId = Int32.Parse(value); }
		}

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		public override string[] KeyTags
		{
			get
			{
				return new string[] { ITEM_EVENTID };
			}
		}
		#endregion

		#region Database object properties
		[DatabaseField("eventId")]
		public Int32 EventId
		{
			get { return (Int32)Items[ITEM_EVENTID]; }
			set { Items[ITEM_EVENTID] = value; }
		}

		/// <summary>
		/// The patient the event belongs to; null while it is attached to no one.
		/// </summary>
		[DatabaseField("entityId")]
		public Nullable<Int32> EntityId
		{
			get { return (Nullable<Int32>)Items[ITEM_ENTITYID]; }
			set { Items[ITEM_ENTITYID] = value; }
		}

		/// <summary>
		/// The event type, a value of the patientEventType keyword.
		/// </summary>
		[DatabaseField("type")]
		public Int32 Type
		{
			get { return (Int32)Items[ITEM_TYPE]; }
			set { Items[ITEM_TYPE] = value; }
		}

		[DatabaseField("text")]
		public string Text
		{
			get { return (string)Items[ITEM_TEXT]; }
			set { Items[ITEM_TEXT] = value; }
		}

		[DatabaseField("timeStamp")]
		public Nullable<DateTime> TimeStamp
		{
			get { return (Nullable<DateTime>)Items[ITEM_TIMESTAMP]; }
			set { Items[ITEM_TIMESTAMP] = value; }
		}

		[DatabaseField("clinicId")]
		public Int32 ClinicId
		{
			get { return (Int32)Items[ITEM_CLINICID]; }
			set { Items[ITEM_CLINICID] = value; }
		}

		[DatabaseField("patientCpr")]
		public string PatientCpr
		{
			get { return (string)Items[ITEM_PATIENTCPR]; }
			set { Items[ITEM_PATIENTCPR] = value; }
		}

		[DatabaseField("patientName")]
		public string PatientName
		{
			get { return (string)Items[ITEM_PATIENTNAME]; }
			set { Items[ITEM_PATIENTNAME] = value; }
		}

		[DatabaseField("currentStateText")]
		public string CurrentStateText
		{
			get { return (string)Items[ITEM_CURRENTSTATETEXT]; }
			set { Items[ITEM_CURRENTSTATETEXT] = value; }
		}

		[DatabaseField("currentStateDate")]
		public DateTime CurrentStateDate
		{
			get { return (DateTime)Items[ITEM_CURRENTSTATEDATE]; }
			set { Items[ITEM_CURRENTSTATEDATE] = value; }
		}

		[DatabaseField("currentStateUserName")]
		public string CurrentStateUserName
		{
			get { return (string)Items[ITEM_CURRENTSTATEUSERNAME]; }
			set { Items[ITEM_CURRENTSTATEUSERNAME] = value; }
		}

		[DatabaseField("archived")]
		public bool Archived
		{
			get { return (bool)Items[ITEM_ARCHIVED]; }
			set { Items[ITEM_ARCHIVED] = value; }
		}
		#endregion

		public override string ToString()
		{
			return Text;
		}
	}
}
