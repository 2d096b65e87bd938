/*
 * Describes one booking type as a data object. Each property reads and writes the inherited Items
 * collection under its ITEM_ key and carries a database field attribute with the same name. The
 * integer BookingTypeId is the single key: it is exposed as text through UniqueKey and named in
 * KeyTags. AdminProperties lists three property names for administration.
 */
using System;
using PrireRel.Data;
using System.Drawing;

namespace PrireRel.General
{
    public class BookingTypeObject
        : PrireRel.Data.DataObject
    {

        /// <summary>
        /// This is the value returned by EntityTag for this type.
        /// </summary>
        public const string XMLTAG_ENTITY = "bookingType";

        /// <summary>
        /// These are the item keys; each equals the database field name on the property that reads
        /// it.
        /// </summary>
        public const string ITEM_BOOKING_TYPE_ID = "bookingTypeId";
        public const string ITEM_DESCRIPTION = "description";
        public const string ITEM_COLOR = "color";
        public const string ITEM_DEFAULT_BOOKING_OFFSET = "defaultBookingOffset";
        public const string ITEM_DEFAULT_DENTIST_TYPE = "defaultDentistType";
        public const string ITEM_DEFAULT_DENTIST_ID = "defaultDentistId";
        public const string ITEM_DEFAULT_CHAIR_ID = "defaultChairId";
        public const string ITEM_DEFAULT_DURATION = "defaultDuration";
        public const string ITEM_PRINTER_FRIENDLY_TEXT = "printerFriendlyText";
        public const string ITEM_PRINTER_EXPLANATION = "printerExplanation";
        public const string ITEM_PRINTER_MEETING_TEMPLATE = "printerMeetingTemplate";
        public const string ITEM_PRINTER_CANCEL_TEMPLATE = "printerCancelTemplate";
        public const string ITEM_BOOKING_CATEGORY = "bookingCategory";
        public const string ITEM_ALLOW_CITIZEN_EDITING = "allowCitizenEditing";
        public const string ITEM_ALLOW_CITIZEN_RESCHEDULING = "allowCitizenRescheduling";
        public const string ITEM_ALLOW_CITIZEN_ACCESS = "allowCitizenAccess";
        public const string ITEM_IS_ARCHIVED = "isArchived";
        public const string ITEM_ICON_INDEX = "iconIndex";
        public const string ITEM_ALLOW_MULTI_BOOK = "allowMultiBook";
        public const string ITEM_ALLOW_NOTIFICATION = "allowNotification";
        public const string ITEM_REQUEST_HEALTH_SCHEMA = "requestHealthSchema";
                
        public BookingTypeObject()
        { }

        public override string UniqueKey
        {
            // The getter formats the id with ToString, so id 5 yields "5".
            get { return BookingTypeId.ToString(); }
            // Parses the key text into the id, so "5" sets BookingTypeId to 5. Non-numeric text
            // throws a FormatException.
            set { BookingTypeId = int.Parse(value); }
        }

        public String[] AdminProperties
        {
            // Returns the PROPERTY_NAME_IS_EDITED name followed by "Description" and
            // "BookingTypeId", which match property names of this class. A new array is built on
            // every read.
            get { return new string[] { PROPERTY_NAME_IS_EDITED, "Description", "BookingTypeId" }; }
        }

        override public string EntityTag()
        {
            return XMLTAG_ENTITY;
        }


        public override string[] KeyTags
        {
            get
            {
                // The id item is the only key tag.
                return new string[]{ ITEM_BOOKING_TYPE_ID };
            }
        }

        [DatabaseFieldAttribute("bookingTypeId")]
        public int BookingTypeId
        {
            // The id is a required int; the unboxing cast throws if no int is stored.
            get { return (int)this.Items[ITEM_BOOKING_TYPE_ID]; }
            set { this.Items[ITEM_BOOKING_TYPE_ID] = value; }
        }
        [DatabaseFieldAttribute("color")]
        public string Color
        {
            // Color is stored and returned as a string, without conversion.
            get { return (string)this.Items[ITEM_COLOR]; }
            set { this.Items[ITEM_COLOR] = value; }
        }
        [DatabaseFieldAttribute("defaultBookingOffset")]
        public int? DefaultBookingOffset
        {
            // The default properties are nullable ints, so null can be stored and read back for an
            // absent default.
            get { return (int?)this.Items[ITEM_DEFAULT_BOOKING_OFFSET]; }
            set { this.Items[ITEM_DEFAULT_BOOKING_OFFSET] = value; }
        }
        [DatabaseFieldAttribute("defaultDentistType")]
        public int? DefaultDentistType
        {
            get { return (int?)this.Items[ITEM_DEFAULT_DENTIST_TYPE]; }
            set { this.Items[ITEM_DEFAULT_DENTIST_TYPE] = value; }
        }
        [DatabaseFieldAttribute("defaultDentistId")]
        public int? DefaultDentistId
        {
            get { return (int?)this.Items[ITEM_DEFAULT_DENTIST_ID]; }
            set { this.Items[ITEM_DEFAULT_DENTIST_ID] = value; }
        }
        [DatabaseFieldAttribute("defaultChairId")]
        public int? DefaultChairId
        {
            get { return (int?)this.Items[ITEM_DEFAULT_CHAIR_ID]; }
            set { this.Items[ITEM_DEFAULT_CHAIR_ID] = value; }
        }
        [DatabaseFieldAttribute("defaultDuration")]
        public int? DefaultDuration
        {
            get { return (int?)this.Items[ITEM_DEFAULT_DURATION]; }
            set { this.Items[ITEM_DEFAULT_DURATION] = value; }
        }
        [DatabaseFieldAttribute("iconIndex")]
        public int IconIndex
        {
            // IconIndex and the printer template and category values are non-nullable ints, so
            // reading them needs a stored int; otherwise the cast throws.
            get { return (int)this.Items[ITEM_ICON_INDEX]; }
            set { this.Items[ITEM_ICON_INDEX] = value; }
        }
        [DatabaseFieldAttribute("description")]
        public string Description
        {
            // Description is the text the admin list view shows for each row.
            get { return (string)this.Items[ITEM_DESCRIPTION]; }
            set { this.Items[ITEM_DESCRIPTION] = value; }
        }
        [DatabaseFieldAttribute("printerFriendlyText")]
        public string PrinterFriendlyText
        {
            // The printer text fields are plain strings, so a null stored value reads back as
            // null.
            get { return (string)this.Items[ITEM_PRINTER_FRIENDLY_TEXT]; }
            set { this.Items[ITEM_PRINTER_FRIENDLY_TEXT] = value; }
        }
        [DatabaseFieldAttribute("printerExplanation")]
        public string PrinterExplanation
        {
            get { return (string)this.Items[ITEM_PRINTER_EXPLANATION]; }
            set { this.Items[ITEM_PRINTER_EXPLANATION] = value; }
        }
        [DatabaseFieldAttribute("printerMeetingTemplate")]
        public int PrinterMeetingTemplate
        {
            get { return (int)this.Items[ITEM_PRINTER_MEETING_TEMPLATE]; }
            set { this.Items[ITEM_PRINTER_MEETING_TEMPLATE] = value; }
        }
        [DatabaseFieldAttribute("printerCancelTemplate")]
        public int PrinterCancelTemplate
        {
            get { return (int)this.Items[ITEM_PRINTER_CANCEL_TEMPLATE]; }
            set { this.Items[ITEM_PRINTER_CANCEL_TEMPLATE] = value; }
        }
        [DatabaseFieldAttribute("bookingCategory")]
        public int BookingCategory
        {
            get { return (int)this.Items[ITEM_BOOKING_CATEGORY]; }
            set { this.Items[ITEM_BOOKING_CATEGORY] = value; }
        }
        [DatabaseFieldAttribute("isArchived")]
        public Boolean IsArchived
        {
            // The six Boolean flags unbox directly, so each must hold a bool before it is read.
            get { return (Boolean)this.Items[ITEM_IS_ARCHIVED]; }
            set { this.Items[ITEM_IS_ARCHIVED] = value; }
        }      
        [DatabaseFieldAttribute("allowCitizenEditing")]
        public Boolean AllowCitizenEditing
        {
            get { return (Boolean)this.Items[ITEM_ALLOW_CITIZEN_EDITING]; }
            set { this.Items[ITEM_ALLOW_CITIZEN_EDITING] = value; }
        }        
        [DatabaseFieldAttribute("allowCitizenRescheduling")]
        public Boolean AllowCitizenRescheduling
        {
            get { return (Boolean)this.Items[ITEM_ALLOW_CITIZEN_RESCHEDULING]; }
            set { this.Items[ITEM_ALLOW_CITIZEN_RESCHEDULING] = value; }
        }        
        [DatabaseFieldAttribute("allowMultiBook")]
        public Boolean AllowMultiBook
        {
            get { return (Boolean)this.Items[ITEM_ALLOW_MULTI_BOOK]; }
            set { this.Items[ITEM_ALLOW_MULTI_BOOK] = value; }
        }
        [DatabaseFieldAttribute("allowCitizenAccess")]
        public Boolean AllowCitizenAccess
        {
            get { return (Boolean)this.Items[ITEM_ALLOW_CITIZEN_ACCESS]; }
            set { this.Items[ITEM_ALLOW_CITIZEN_ACCESS] = value; }
        }        
        [DatabaseFieldAttribute("allowNotification")]
        public Boolean AllowNotification
        {
            get { return (Boolean)this.Items[ITEM_ALLOW_NOTIFICATION]; }
            set { this.Items[ITEM_ALLOW_NOTIFICATION] = value; }
        }
      
        [DatabaseFieldAttribute("requestHealthSchema")]
        public int? RequestHealthSchema
        {
            // RequestHealthSchema is a nullable int like the defaults, so it accepts null.
            get { return (int?)this.Items[ITEM_REQUEST_HEALTH_SCHEMA]; }
            set { this.Items[ITEM_REQUEST_HEALTH_SCHEMA] = value; }
        }
    }
}
