/*
 * Holds one MedCom message record as a DataObject. Each property reads or writes the inherited
 * Items collection under an ITEM_ constant and has a matching DatabaseField attribute. The record
 * is tagged medComMessage and keyed only by the integer message id. Most fields are strings. Sent
 * is a nullable DateTime, and Status uses the nested StatusValues enum, whose seven numeric states
 * carry several extra alias names.
 */
#region

using System;

using PrireRel.Data;

#endregion

namespace PrireRel.General.MedCom
{
    public class MedComMessageObject : DataObject
    {
        #region Constants

        /// <summary>
        /// Element name returned by EntityTag.
        /// </summary>
        public const string XMLTAG_ENTITY = "medComMessage";
        public const string ITEM_MESSAGE_ID = "messageId";
        public const string ITEM_MESSAGE_IDENTIFIER = "messageIdentifier";
        public const string ITEM_ENVELOPE_IDENTIFIER = "envelopeIdentifier";
        public const string ITEM_ACKNOWLEDGEMENT_CODE = "envelopeAcknowledgementCode";
        public const string ITEM_SENT = "sent";
        public const string ITEM_TYPE = "type";
        public const string ITEM_SUBJECT = "subject";
        public const string ITEM_PRIORITY = "priority";
        /// <summary>
        /// Sender fields; the receiver group further down has only an EAN identifier and an
        /// identifier.
        /// </summary>
        public const string ITEM_SENDER_EAN_IDENTIFIER = "senderEANIdentifier";
        public const string ITEM_SENDER_IDENTIFIER = "senderIdentifier";
        public const string ITEM_SENDER_IDENTIFIER_CODE = "senderIdentifierCode";
        public const string ITEM_CPR = "cPR";
        public const string ITEM_FIRST_NAME = "firstName";
        public const string ITEM_LAST_NAME = "lastName";
        public const string ITEM_STATUS = "status";
        public const string ITEM_XML_MESSAGE = "xMLMessage";

        public const string ITEM_RECEIVER_EAN_IDENTIFIER = "receiverEANIdentifier";
        public const string ITEM_RECEIVER_IDENTIFIER = "receiverIdentifier";
        public const string ITEM_RECEIPT_TYPE = "receiptType";
        public const string ITEM_RECEIPT_TEXT = "receiptText";

        /// <summary>
        /// Address items for the message, using the same item names as the address object.
        /// </summary>
        public const string ITEM_STREET_NAME = "streetName";
        public const string ITEM_SUBURB_NAME = "suburbName";
        public const string ITEM_DISTRICT_NAME = "districtName";
        public const string ITEM_POSTCODE_IDENTIFIER = "postCodeIdentifier";

        #endregion

        #region Enums

        /// <summary>
        /// Values 0 to 6 are the real states, and every later member is an alias equal to one of
        /// them. Parsing an alias by name, such as "Modtaget", gives 3, the same as ReceivedUnread.
        /// Because several names share a value, turning 3 back into text may yield any of its
        /// names, so compare values rather than names.
        /// </summary>
        public enum StatusValues
        {
            /// <summary>
            /// Created is 0, so a default StatusValues value reads as Created.
            /// </summary>
            Created = 0,
            Sent = 1,
            SentReceived = 2,
            ReceivedUnread = 3,
            ReceivedRead = 4,
            SentReceivedWithError = 5,
            SendingError = 6,

            // Other names callers use for the same states.
            Opret = Created,
            Outgoing = Created,
            Sendt = Sent,
            Sending = Sent,
            Leveret = SentReceived,
            New = ReceivedUnread,
            Unread = ReceivedUnread,
            Modtaget = ReceivedUnread,
            Read = ReceivedRead,
            ModtagetOpretet = ReceivedRead,
            Sendtmedfejl = SentReceivedWithError,
            ReplyFailed = SentReceivedWithError,
            Rejected = SentReceivedWithError,
            Opretmedfejl = SendingError,
            Error = SendingError
        }

        #endregion

        #region Methods

        /// <summary>
        /// Key as text: reading gives MessageId.ToString(), and writing parses with Int32.Parse, so
        /// "15" sets MessageId to 15 and other text throws FormatException.
        /// </summary>
        public override string UniqueKey
        {
            get { return MessageId.ToString(); }
            set { MessageId = Int32.Parse(value); }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// Builds a new one-element array on each read; messageId is the only key tag, matching
        /// UniqueKey.
        /// </summary>
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_MESSAGE_ID }; }
        }

        /// <summary>
        /// Unboxing getter: an Int32 must be stored under messageId before it is read.
        /// </summary>
        [DatabaseField("messageId")]
        public Int32 MessageId
        {
            get { return (Int32) Items[ITEM_MESSAGE_ID]; }
            set { Items[ITEM_MESSAGE_ID] = value; }
        }

        /// <summary>
        /// String getters cast, so an entry holding null reads back as null.
        /// </summary>
        [DatabaseField("messageIdentifier")]
        public string MessageIdentifier
        {
            get { return (string) Items[ITEM_MESSAGE_IDENTIFIER]; }
            set { Items[ITEM_MESSAGE_IDENTIFIER] = value; }
        }

        [DatabaseField("priority")]
        public string Priority
        {
            get { return (string) Items[ITEM_PRIORITY]; }
            set { Items[ITEM_PRIORITY] = value; }
        }

        [DatabaseField("subject")]
        public string Subject
        {
            get { return (string) Items[ITEM_SUBJECT]; }
            set { Items[ITEM_SUBJECT] = value; }
        }

        /// <summary>
        /// The envelope identifier and its acknowledgement code are separate string items, and
        /// nothing here ties one to the other.
        /// </summary>
        [DatabaseField("envelopeIdentifier")]
        public string EnvelopeIdentifier
        {
            get { return (string) Items[ITEM_ENVELOPE_IDENTIFIER]; }
            set { Items[ITEM_ENVELOPE_IDENTIFIER] = value; }
        }

        [DatabaseField("envelopeAcknowledgementCode")]
        public string EnvelopeAcknowledgementCode
        {
            get { return (string) Items[ITEM_ACKNOWLEDGEMENT_CODE]; }
            set { Items[ITEM_ACKNOWLEDGEMENT_CODE] = value; }
        }

        /// <summary>
        /// Nullable, so a send time stored as null reads back as null instead of throwing; the
        /// stored value must be either null or a boxed DateTime.
        /// </summary>
        [DatabaseField("sent")]
        public DateTime? Sent
        {
            get { return (DateTime?) Items[ITEM_SENT]; }
            set { Items[ITEM_SENT] = value; }
        }

        /// <summary>
        /// Plain string; nothing here limits it to the codes listed in MedComMessageType.
        /// </summary>
        [DatabaseField("type")]
        public string Type
        {
            get { return (string) Items[ITEM_TYPE]; }
            set { Items[ITEM_TYPE] = value; }
        }

        [DatabaseField("senderEANIdentifier")]
        public string SenderEANIdentifier
        {
            get { return (string) Items[ITEM_SENDER_EAN_IDENTIFIER]; }
            set { Items[ITEM_SENDER_EAN_IDENTIFIER] = value; }
        }

        [DatabaseField("senderIdentifier")]
        public string SenderIdentifier
        {
            get { return (string) Items[ITEM_SENDER_IDENTIFIER]; }
            set { Items[ITEM_SENDER_IDENTIFIER] = value; }
        }

        [DatabaseField("senderIdentifierCode")]
        public string SenderIdentifierCode
        {
            get { return (string) Items[ITEM_SENDER_IDENTIFIER_CODE]; }
            set { Items[ITEM_SENDER_IDENTIFIER_CODE] = value; }
        }

        /// <summary>
        /// Reads and writes the cPR item; the property name uses different casing from the item and
        /// column text.
        /// </summary>
        [DatabaseField("cPR")]
        public string Cpr
        {
            get { return (string) Items[ITEM_CPR]; }
            set { Items[ITEM_CPR] = value; }
        }

        /// <summary>
        /// The getter unboxes to StatusValues, so the stored value must be a boxed StatusValues or
        /// its underlying int; a stored 2 reads as SentReceived.
        /// </summary>
        [DatabaseField("status")]
        public StatusValues Status
        {
            get { return (StatusValues) Items[ITEM_STATUS]; }
            set { Items[ITEM_STATUS] = value; }
        }

        /// <summary>
        /// Holds message text under xMLMessage, which is separate from the body that the manager
        /// fetches with GetMedComMessageBody.
        /// </summary>
        [DatabaseField("xMLMessage")]
        public string XmlMessage
        {
            get { return (string) Items[ITEM_XML_MESSAGE]; }
            set { Items[ITEM_XML_MESSAGE] = value; }
        }

        [DatabaseField("receiverEANIdentifier")]
        public string ReceiverEANIdentifier
        {
            get { return (string) Items[ITEM_RECEIVER_EAN_IDENTIFIER]; }
            set { Items[ITEM_RECEIVER_EAN_IDENTIFIER] = value; }
        }

        [DatabaseField("receiverIdentifier")]
        public string ReceiverIdentifier
        {
            get { return (string) Items[ITEM_RECEIVER_IDENTIFIER]; }
            set { Items[ITEM_RECEIVER_IDENTIFIER] = value; }
        }

        /// <summary>
        /// Receipt text stored on the message itself under receiptText.
        /// </summary>
        [DatabaseField("receiptText")]
        public string ReceiptText
        {
            get { return (string) Items[ITEM_RECEIPT_TEXT]; }
            set { Items[ITEM_RECEIPT_TEXT] = value; }
        }

        /// <summary>
        /// First and last name are stored as separate string items.
        /// </summary>
        [DatabaseField("firstName")]
        public string FirstName
        {
            get { return (string) Items[ITEM_FIRST_NAME]; }
            set { Items[ITEM_FIRST_NAME] = value; }
        }

        [DatabaseField("lastName")]
        public string LastName
        {
            get { return (string) Items[ITEM_LAST_NAME]; }
            set { Items[ITEM_LAST_NAME] = value; }
        }

        [DatabaseField("streetName")]
        public string StreetName
        {
            get { return (string) Items[ITEM_STREET_NAME]; }
            set { Items[ITEM_STREET_NAME] = value; }
        }

        [DatabaseField("suburbName")]
        public string SuburbName
        {
            get { return (string) Items[ITEM_SUBURB_NAME]; }
            set { Items[ITEM_SUBURB_NAME] = value; }
        }

        [DatabaseField("districtName")]
        public string DistrictName
        {
            get { return (string)Items[ITEM_DISTRICT_NAME]; }
            set { Items[ITEM_DISTRICT_NAME] = value; }
        }

        [DatabaseField("postCodeIdentifier")]
        public string PostCodeIdentifier
        {
            get { return (string)Items[ITEM_POSTCODE_IDENTIFIER]; }
            set { Items[ITEM_POSTCODE_IDENTIFIER] = value; }
        }
        #endregion
    }
}
