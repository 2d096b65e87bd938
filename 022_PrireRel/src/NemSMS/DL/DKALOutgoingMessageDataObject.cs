/*
 * Represents one DKAL sending as typed properties over the base Items store, each tagged with the
 * database field named by its ITEM_ key. Ints and strings are cast directly. The dates and the
 * status code go through the nullable helpers. BookingId is a plain int? cast, so it alone may be
 * null without the helpers. The record key is sendingId only, exposed as text through UniqueKey.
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
    /// DataObject representing a DKAL sending
    /// </summary>
    public class DKALOutgoingMessageDataObject : DataObject
	{
		public const string XMLTAG_ENTITY = "dKALSending";
		public const string ITEM_SENDING_ID = "sendingId";
		public const string ITEM_CPR = "cpr";
		public const string ITEM_SENDER_ID = "senderId";
		public const string ITEM_MESSAGE_ID = "messageId";
		public const string ITEM_SENDING = "sending";
		public const string ITEM_CREATED_BY = "createdBy";
		public const string ITEM_CREATED_DATE = "createdDate";
		public const string ITEM_PROCESSED_DATE = "processedDate";
		public const string ITEM_SENDING_STATUS_CODE = "sendingStatusCode";
		public const string ITEM_BOOKING_ID = "bookingId";

		[DataObject.DatabaseFieldAttribute("sendingId")]
		public int SendingId
		{
			// This is a direct unbox, so a null sendingId throws on read.
			get { return (int)Items[ITEM_SENDING_ID]; }
			set { Items[ITEM_SENDING_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("cpr")]
		public string Cpr
		{
			get { return (string)Items[ITEM_CPR]; }
			set { Items[ITEM_CPR] = value; }
		}

		[DataObject.DatabaseFieldAttribute("senderId")]
		public string SenderId
		{
			get { return (string)Items[ITEM_SENDER_ID]; }
			set { Items[ITEM_SENDER_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("messageId")]
		public string MessageId
		{
			get { return (string)Items[ITEM_MESSAGE_ID]; }
			set { Items[ITEM_MESSAGE_ID] = value; }
		}

		[DataObject.DatabaseFieldAttribute("sending")]
		public string Sending
		{
			get { return (string)Items[ITEM_SENDING]; }
			set { Items[ITEM_SENDING] = value; }
		}

		[DataObject.DatabaseFieldAttribute("createdBy")]
		public int CreatedBy
		{
			get { return (int)Items[ITEM_CREATED_BY]; }
			set { Items[ITEM_CREATED_BY] = value; }
		}

		[DataObject.DatabaseFieldAttribute("createdDate")]
		public NullableDateTime CreatedDate
		{
			get { return GetNullableDateField(ITEM_CREATED_DATE); }
			set	{ SetNullableField (ITEM_CREATED_DATE, value); }
		}

		[DataObject.DatabaseFieldAttribute("processedDate")]
		public NullableDateTime ProcessedDate
		{
			get { return GetNullableDateField(ITEM_PROCESSED_DATE); }
			set { SetNullableField(ITEM_PROCESSED_DATE, value); } 
		}

		[DataObject.DatabaseFieldAttribute("sendingStatusCode")]
		public NullableInt32 SendingStatusCode
		{
			// The status code is nullable here, unlike the int codes on the other DKAL objects, so
			// a sending without a status reads as a null NullableInt32 rather than failing.
			get { return GetNullableIntField(ITEM_SENDING_STATUS_CODE); }
			set { SetNullableField(ITEM_SENDING_STATUS_CODE, value); } 
		}

		public override string[] KeyTags
		{
			get {
			// The key is sendingId alone.
			return new string[]{ITEM_SENDING_ID};}
		}

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		public override string UniqueKey
		{
			get { return this.SendingId.ToString(); }
			// int.Parse throws on null or non-numeric text. "7" sets SendingId to 7.
			set { this.SendingId = int.Parse(value); }
		}

        [DataObject.DatabaseFieldAttribute("bookingId")]
        public int? BookingId
        {
            // Casting to int? accepts both a boxed int and null, so an unset booking reads as null
            // instead of throwing.
            get { return (int?)Items[ITEM_BOOKING_ID]; }
            set { Items[ITEM_BOOKING_ID] = value; }
        }


    }
}
