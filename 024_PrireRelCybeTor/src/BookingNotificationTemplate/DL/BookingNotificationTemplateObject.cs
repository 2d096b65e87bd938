/*
 * Data object for a booking notification template. Typed properties read and write the inherited
 * Items store under constant keys that match their DatabaseField names, the entity tag names the
 * record, and the template id is the only key. Getters cast directly, so reading an int or enum
 * property whose item holds null throws instead of returning a default.
 */
using System;
using System.ComponentModel;
using PrireRel.Data;

namespace PrireRel.CybeTor.BookingNotificationTemplate.DL
{
    public class BookingNotificationTemplateObject : DataObject
	{
		public const string XMLTAG_ENTITY                 = "bookingNotificationTemplate";

		public const string ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID = "bookingNotificationTemplateId";
		public const string ITEM_BOOKING_STATUS = "bookingStatus";
		public const string ITEM_MEDIA_ID = "mediaId";
		public const string ITEM_NOTIFICATION_TEXT = "notificationText";
        public const string ITEM_REMINDER_OFFSET = "reminderOffset";
	    public const string ITEM_BOOKING_NOTIFICATION_TEMPLATE_TYPE = "bookingNotificationTemplateType";

        public override string UniqueKey
        {
            get
            {
                // UniqueKey returns the id as text; the setter parses it back to the int that
                // BookingNotificationTemplateId reads.
                return Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID].ToString();
            }

            // int.Parse throws on null or non-numeric text, so the key must be the decimal id; for
            // example, "42" stores 42.
            set
            {
                Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID] = int.Parse(value);
            }
        }

		public override string  EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		/// <summary>
		/// A fresh one-element array is built on each call, so a caller that changes it cannot
		/// alter the key list.
		/// </summary>
		public override string [] KeyTags 
		{
			get 
			{
				return new string [] {ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID};
			}
		}

		/// <summary>
		/// Both this setter and UniqueKey's setter store the id boxed as int, so the getter's cast
		/// matches either path.
		/// </summary>
		[DataObject.DatabaseField("bookingNotificationTemplateId")]
		public int  BookingNotificationTemplateId 
		{
			get 
			{
				return (int)Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID];
			}
			set 
			{
                Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID] = value;
			}
		}

		[DataObject.DatabaseField("bookingStatus")]
		public int  BookingStatus 
		{
			get 
			{
				return (int)Items[ITEM_BOOKING_STATUS];
			}
			set 
			{
				Items[ITEM_BOOKING_STATUS] = value;
			}
		}

		[DataObject.DatabaseField("mediaId")]
		public int  MediaId 
		{
			get 
			{
				return (int)Items[ITEM_MEDIA_ID];
			}
			set 
			{
				Items[ITEM_MEDIA_ID] = value;
			}
		}

		[DataObject.DatabaseField("notificationText")]
		public string  NotificationText 
		{
			get 
			{
				return (string)Items[ITEM_NOTIFICATION_TEXT];
			}
			set 
			{
				Items[ITEM_NOTIFICATION_TEXT] = value;
			}
		}

        [DataObject.DatabaseField("reminderOffset")]
        public int ReminderOffset
		{
			get 
			{
				return (int)Items[ITEM_REMINDER_OFFSET];
			}
			set 
			{
				Items[ITEM_REMINDER_OFFSET] = value;
			}
		}

        [DataObject.DatabaseField("bookingNotificationTemplateType")]
        public BookingNotificationTemplateTypes BookingNotificationTemplateType
        {
            get
            {
                return (BookingNotificationTemplateTypes)Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_TYPE];
            }

            set
            {
                Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_TYPE] = value;
            }
        }

        /// <summary>
        /// Reads the DescriptionAttribute on the enum field that matches the current value and
        /// returns its text; with no such attribute it falls back to the member name, such as
        /// Reminder.
        /// </summary>
        public string BookingNotificationTemplateTypeAsText
        {
            get
            {
                var enumValue = (Enum)BookingNotificationTemplateType;
                var descriptionAttributes = (DescriptionAttribute[])enumValue.GetType().GetField(enumValue.ToString()).GetCustomAttributes(typeof(DescriptionAttribute), false);
                return descriptionAttributes != null && descriptionAttributes.Length > 0 ? descriptionAttributes[0].Description : enumValue.ToString();
            }
        }

        /// <summary>
        /// True only for the Reminder type; the same getter cast applies, so a null type item
        /// throws here too.
        /// </summary>
        public bool IsReminderType
        {
            get { return BookingNotificationTemplateType == BookingNotificationTemplateTypes.Reminder; }
        }
	}
}
