/*
 * Represents one DKAL message pickup as typed properties over the base class's Items store. Each
 * property is tagged with the database field whose name matches its ITEM_ key. Int and string
 * values are cast straight from Items, while the received and processed dates go through the base
 * nullable helpers. A record is identified by messagePickupId alone: KeyTags lists only that item,
 * and UniqueKey converts it to and from a string.
 */
using NullableTypes;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using PrireRel.General;


namespace PrireRel.NemSMS.DL
{	
	/// <summary>
	/// DataObject representing a DKAL message pickup
	/// </summary>
	public class DKALIncomingMessageDataObject : DataObject
    {


		public const string XMLTAG_ENTITY = "dKALMessagePickup";
		public const string ITEM_MESSAGE_PICKUP_ID = "messagePickupId";
		public const string ITEM_CPR = "cpr";
		public const string ITEM_MAILBOX_ID = "mailboxId";
		public const string ITEM_RECEIVED_DATE = "receivedDate";
		public const string ITEM_MESSAGE_ID = "messageId";
		public const string ITEM_MESSAGE = "message";
		public const string ITEM_MESSAGE_THREAD_ID = "messageThreadId";
		public const string ITEM_PROCESSED_DATE = "processedDate";
		public const string ITEM_PROCESSED_BY = "processedBy";
		public const string ITEM_MESSAGE_PICKUP_STATUS_CODE = "messagePickupStatusCode";
        public const string ITEM_MESSAGE_DELETED_STATUS_CODE = "messageDeletedStatusCode";
		public const string ITEM_NOTIFICATION_EVENT_ID = "notificationEventId";

		
		[DataObject.DatabaseFieldAttribute("messagePickupId")]
		public int MessagePickupId
		{
			// This is a direct unbox to int, so reading while the item holds null throws instead
			// of giving 0. The same is true of every int property in this class.
			get { return (int)Items[ITEM_MESSAGE_PICKUP_ID]; }
			set { Items[ITEM_MESSAGE_PICKUP_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("mailboxId")]
		public string MailboxId
		{
			get { return (string)Items[ITEM_MAILBOX_ID]; }
			set { Items[ITEM_MAILBOX_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("processedBy")]
		public int ProcessedBy
		{
			get { return (int)Items[ITEM_PROCESSED_BY]; }
			set { Items[ITEM_PROCESSED_BY] = value; }
		}

		[DataObject.DatabaseFieldAttribute("messagePickupStatusCode")]
		public int MessagePickupStatusCode
		{
			get { return (int)Items[ITEM_MESSAGE_PICKUP_STATUS_CODE]; }
			set { Items[ITEM_MESSAGE_PICKUP_STATUS_CODE] = value; }
		}
        [DataObject.DatabaseFieldAttribute("messageDeletedStatusCode")]
        public int MessageDeletedStatusCode
        {
            get { return (int)Items[ITEM_MESSAGE_DELETED_STATUS_CODE]; }
            set { Items[ITEM_MESSAGE_DELETED_STATUS_CODE] = value; }
        }
		[DataObject.DatabaseFieldAttribute("notificationEventId")]
		public int NotificationEventId
		{
			get { return (int)Items[ITEM_NOTIFICATION_EVENT_ID]; }
			set { Items[ITEM_NOTIFICATION_EVENT_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("cpr")]
		public string Cpr
		{
			// A string cast lets a stored null pass through, so string properties read as null
			// when unset.
			get { return (string)Items[ITEM_CPR]; }
			set { Items[ITEM_CPR] = value; }
		}

		[DataObject.DatabaseFieldAttribute("messageId")]
		public string MessageId
		{
			get { return (string)Items[ITEM_MESSAGE_ID]; }
			set { Items[ITEM_MESSAGE_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("message")]
		public string Message
		{
			get { return (string)Items[ITEM_MESSAGE]; }
			set { Items[ITEM_MESSAGE] = value; }
		}

		[DataObject.DatabaseFieldAttribute("messageThreadId")]
		public string MessageThreadId
		{
			get { return (string)Items[ITEM_MESSAGE_THREAD_ID]; }
			set { Items[ITEM_MESSAGE_THREAD_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("receivedDate")]
		public NullableDateTime ReceivedDate
		{
			// The dates use the base helpers and return NullableDateTime, a type that can express
			// "no date", unlike the int properties above.
			get { return GetNullableDateField(ITEM_RECEIVED_DATE); }
			set	{ SetNullableField (ITEM_RECEIVED_DATE, value); }
		}

		[DataObject.DatabaseFieldAttribute("processedDate")]
		public NullableDateTime ProcessedDate
        {
			get { return GetNullableDateField(ITEM_PROCESSED_DATE); }
			set { SetNullableField(ITEM_PROCESSED_DATE, value); } 
		}

		public override string[] KeyTags
		{
			// Only messagePickupId is listed, so that one item is the whole key of a record.
			get
			{return new string[]{ITEM_MESSAGE_PICKUP_ID};}
		}

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		public override string UniqueKey
		{
			get { return this.MessagePickupId.ToString(); }
			// int.Parse throws on null or non-numeric text. "42" sets MessagePickupId to 42, and
			// the getter turns it back into "42".
			set { this.MessagePickupId = int.Parse(value); }
		}

		public PatientEventObject PatientEvent(DKALIncomingMessageDataManager datamanager)
		{
			return null;
		}

	}
}
