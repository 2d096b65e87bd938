/*
 * Wraps a booking notification template as a DataObject. Its values live in the inherited Items
 * collection under the ITEM_ key strings, and typed properties cast those values on read and store
 * them on write. The template id is the only key tag and also the UniqueKey; it is kept as an int
 * in Items but exposed as a string. The type enum carries Danish Description attributes, which
 * BookingNotificationTemplateTypeAsText reads by reflection, and IsReminderType groups the two
 * reminder types.
 */
using System;

using PrireRel.Data;

namespace PrireRel.BookingNotificationTemplate.DL
{
	public class BookingNotificationTemplateObject : DataObject
	{
		#region Const
		public const string XMLTAG_ENTITY	                       = "bookingNotificationTemplate";
		public const string ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID  = "bookingNotificationTemplateId";
		public const string ITEM_BOOKING_STATUS                    = "bookingStatus";
		public const string ITEM_MEDIA_ID                          = "mediaId";
		public const string ITEM_NOTIFICATION_TEXT                 = "notificationText";
		public const string ITEM_REMINDER_OFFSET                   = "reminderOffset";
		public const string ITEM_BOOKING_NOTIFICATION_TEMPLATE_TYPE= "bookingNotificationTemplateType";
		#endregion

		#region Accessors
		/// <summary>
		/// The getter calls ToString on the stored int. The setter uses int.Parse, so "42" stores
		/// the int 42 and a non-numeric string throws FormatException.
		/// </summary>
		public override string UniqueKey {get {return Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID].ToString();} set {Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID] = int.Parse(value);}}

		public override string EntityTag() { return XMLTAG_ENTITY; }

		/// <summary>
		/// A new array is built on each call and holds only the id tag, so the id alone identifies
		/// a template.
		/// </summary>
		public override string[] KeyTags { get {return new string[] {ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID};} }

		#region Custom data output types
		/// <summary>
		/// The int getters unbox directly, so the stored value must be a boxed int; a boxed long or
		/// short would throw InvalidCastException.
		/// </summary>
		[DatabaseField(ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID)]
		public int BookingNotificationTemplateId { get { return (int)Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID]; } set { Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_ID] = value; }}

		[DatabaseField(ITEM_BOOKING_STATUS)]
		public int BookingStatus { get { return (int)Items[ITEM_BOOKING_STATUS]; } set { Items[ITEM_BOOKING_STATUS] = value; }}
 
		[DatabaseField(ITEM_MEDIA_ID)]
		public int MediaId { get { return (int)Items[ITEM_MEDIA_ID]; } set { Items[ITEM_MEDIA_ID] = value; }}
 
		[DatabaseField(ITEM_NOTIFICATION_TEXT)]
		public string NotificationText { get { return (string)Items[ITEM_NOTIFICATION_TEXT]; } set { Items[ITEM_NOTIFICATION_TEXT] = value; }}
 
		[DatabaseField(ITEM_REMINDER_OFFSET)]
		public int ReminderOffset { get { return (int)Items[ITEM_REMINDER_OFFSET]; } set { Items[ITEM_REMINDER_OFFSET] = value; }}

		
		[DatabaseField(ITEM_BOOKING_NOTIFICATION_TEMPLATE_TYPE)]
		public BookingNotificationTemplateTypes BookingNotificationTemplateType { get { return (BookingNotificationTemplateTypes)Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_TYPE]; } set { Items[ITEM_BOOKING_NOTIFICATION_TEMPLATE_TYPE] = value; }}

        public string BookingNotificationTemplateTypeAsText
        {
            get
            {
                // Looks up the enum field named by the current value, for example Reminder, and
                // reads its Description attributes, which gives "Påmindelse".
                Type EnumType = BookingNotificationTemplateType.GetType();
                System.Reflection.FieldInfo x = EnumType.GetField(BookingNotificationTemplateType.ToString());
                System.ComponentModel.DescriptionAttribute[] c = (System.ComponentModel.DescriptionAttribute[])x.GetCustomAttributes(typeof(System.ComponentModel.DescriptionAttribute), false);
                // Falls back to the member name when the field has no Description attribute.
                if ((c == null) || (c.Length == 0))
                {
                    return BookingNotificationTemplateType.ToString();
                }
                else
                {
                    return c[0].Description;
                }
            }
        }

        public bool IsReminderType
        {
            // True only for Reminder (1) and DentistReminder (6); every other type counts as a
            // non-reminder.
            get { return BookingNotificationTemplateType == BookingNotificationTemplateTypes.Reminder || BookingNotificationTemplateType == BookingNotificationTemplateTypes.DentistReminder; }
        }

        #endregion
        #endregion



	}

    /// <summary>
    /// The Description texts are what BookingNotificationTemplateTypeAsText shows; the numbers are
    /// the values stored through the type property.
    /// </summary>
    public enum BookingNotificationTemplateTypes
    {
        [System.ComponentModel.Description("Besked")]
        Message = 0,
        [System.ComponentModel.Description("Påmindelse")]
        Reminder = 1,
        [System.ComponentModel.Description("Skema anmodning")]
        SchemaRequest = 2,
        [System.ComponentModel.Description("Manuel skema anmodning")]
        SchemaRequestManual = 3,
        [System.ComponentModel.Description("Samtykke anmoding")]
        ConsentRequest = 4,
        [System.ComponentModel.Description("Besked til behandler")]
        DentistMessage = 5,
        [System.ComponentModel.Description("Påmindelse til behandler")]
        DentistReminder = 6
    }

    /// <summary>
    /// Holds a single schema with a Danish Description, in the same pattern as the template types.
    /// </summary>
    public enum RequestSchemas
    {
        [System.ComponentModel.Description("Helbredsskema")]
        HealthSchema = 0
    }
}
