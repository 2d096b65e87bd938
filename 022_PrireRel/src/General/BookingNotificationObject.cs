/*
 * Describes one booking notification as a data object whose properties all read and write the
 * inherited Items collection under the ITEM_ key names. Each property carries a database field
 * attribute with the same name. The numeric notification id is the single key: UniqueKey converts
 * it to and from text, and KeyTags names its item.
 */
using System;

namespace PrireRel.General
{
    public class BookingNotificationObject
        : PrireRel.Data.DataObject
    {

        /// <summary>
        /// This is the entity tag returned by EntityTag for this object type.
        /// </summary>
        public const string XMLTAG_ENTITY = "bookingNotification";

        /// <summary>
        /// These are the item keys; each equals the database field name given on the property that
        /// uses it.
        /// </summary>
        public const string ITEM_BOOKING_NOTIFICATION_ID = "bookingNotificationId";
        public const string ITEM_BOOKING_NOTIFICATION_TYPE = "bookingNotificationType";
        public const string ITEM_BOOKING_ID = "bookingId";
        public const string ITEM_ENTITY_ID = "entityId";
        public const string ITEM_BOOKING_STATUS = "bookingStatus";
        public const string ITEM_FROM_ADDRESS = "fromAddress";
        public const string ITEM_TO_ADDRESS = "toAddress";
        public const string ITEM_MESSAGE = "message";
        public const string ITEM_SCHEDULE_DATE_TIME = "scheduleDateTime";
        public const string ITEM_STATUS = "status";
        public const string ITEM_COMPLETED_DATE_TIME = "completedDateTime";
        public const string ITEM_CREATED_BY = "createdBy";
        public const string ITEM_CREATED_DATE_TIME = "createdDateTime";
        public const string ITEM_IGNORE_AFTER = "ignoreAfter";
        public const string ITEM_RETRIES_LEFT = "retriesLeft";


        public BookingNotificationObject()
        { }

        public override string UniqueKey
        {
            // The getter renders the id with ToString, so id 42 gives the key "42".
            get { return BookingNotificationId.ToString(); }
            // The setter parses text into the id, so "42" sets BookingNotificationId to 42. Text
            // that is not an integer throws a FormatException, and null throws an
            // ArgumentNullException.
            set { BookingNotificationId = int.Parse(value); }
        }

        /// <summary>
        /// Gives callers of the base type a new, empty BookingNotificationObject.
        /// </summary>
        public override PrireRel.Data.DataObject GetNewInstance()
        {
            return new BookingNotificationObject();
        }

        override public string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        [DatabaseFieldAttribute("bookingNotificationId")]
        public int BookingNotificationId
        {
            // Getters cast the stored value straight to the property type, so a value of another
            // type in Items makes the getter throw an InvalidCastException.
            get { return (int)this.Items[ITEM_BOOKING_NOTIFICATION_ID]; }
            set { this.Items[ITEM_BOOKING_NOTIFICATION_ID] = value; }
        }
        [DatabaseFieldAttribute("bookingNotificationType")]
        public int BookingNotificationType
        {
            get { return (int)this.Items[ITEM_BOOKING_NOTIFICATION_TYPE]; }
            set { this.Items[ITEM_BOOKING_NOTIFICATION_TYPE] = value; }
        }
        [DatabaseFieldAttribute("bookingId")]
        public int BookingId
        {
            get { return (int)this.Items[ITEM_BOOKING_ID]; }
            set { this.Items[ITEM_BOOKING_ID] = value; }
        }
        [DatabaseFieldAttribute("entityId")]
        public int EntityId
        {
            get { return (int)this.Items[ITEM_ENTITY_ID]; }
            set { this.Items[ITEM_ENTITY_ID] = value; }
        }
        [DatabaseFieldAttribute("bookingStatus")]
        public int BookingStatus
        {
            get { return (int)this.Items[ITEM_BOOKING_STATUS]; }
            set { this.Items[ITEM_BOOKING_STATUS] = value; }
        }
        [DatabaseFieldAttribute("fromAddress")]
        public string FromAddress
        {
            get { return (string)this.Items[ITEM_FROM_ADDRESS]; }
            set { this.Items[ITEM_FROM_ADDRESS] = value; }
        }
        [DatabaseFieldAttribute("toAddress")]
        public string ToAddress
        {
            get { return (string)this.Items[ITEM_TO_ADDRESS]; }
            set { this.Items[ITEM_TO_ADDRESS] = value; }
        }
        [DatabaseFieldAttribute("message")]
        public string Message
        {
            get { return (string)this.Items[ITEM_MESSAGE]; }
            set { this.Items[ITEM_MESSAGE] = value; }
        }
        [DatabaseFieldAttribute("scheduleDateTime")]
        public DateTime ScheduleDateTime
        {
            // Schedule, creation and ignore-after times are plain DateTime values and must be
            // present in Items before they are read.
            get { return (DateTime)this.Items[ITEM_SCHEDULE_DATE_TIME]; }
            set { this.Items[ITEM_SCHEDULE_DATE_TIME] = value; }
        }
        [DatabaseFieldAttribute("status")]
        public int Status
        {
            get { return (int)this.Items[ITEM_STATUS]; }
            set { this.Items[ITEM_STATUS] = value; }
        }
        [DatabaseFieldAttribute("completedDateTime")]
        public DateTime? CompletedDateTime
        {
            // This is the only nullable property here: a missing completion time can be stored and
            // read back as null, whereas the DateTime and int getters need a value.
            get { return (DateTime?)this.Items[ITEM_COMPLETED_DATE_TIME]; }
            set { this.Items[ITEM_COMPLETED_DATE_TIME] = value; }
        }
        [DatabaseFieldAttribute("createdBy")]
        public int CreatedBy
        {
            get { return (int)this.Items[ITEM_CREATED_BY]; }
            set { this.Items[ITEM_CREATED_BY] = value; }
        }
        [DatabaseFieldAttribute("createdDateTime")]
        public DateTime CreatedDateTime
        {
            get { return (DateTime)this.Items[ITEM_CREATED_DATE_TIME]; }
            set { this.Items[ITEM_CREATED_DATE_TIME] = value; }
        }
        [DatabaseFieldAttribute("ignoreAfter")]
        public DateTime IgnoreAfter
        {
            get { return (DateTime)this.Items[ITEM_IGNORE_AFTER]; }
            set { this.Items[ITEM_IGNORE_AFTER] = value; }
        }
        [DatabaseFieldAttribute("retriesLeft")]
        public int RetriesLeft
        {
            get { return (int)this.Items[ITEM_RETRIES_LEFT]; }
            set { this.Items[ITEM_RETRIES_LEFT] = value; }
        }

        public override string[] KeyTags
        {
            // Returns a new one-element array on each read, naming the id item as the sole key.
            get
            {
                return new string[]{ ITEM_BOOKING_NOTIFICATION_ID };
            }
        }

    }
}
