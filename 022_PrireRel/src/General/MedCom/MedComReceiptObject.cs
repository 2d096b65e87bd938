/*
 * Holds one MedCom receipt as a DataObject record keyed by its own integer receipt id, with the id
 * of the related message kept as an ordinary field. Each property reads or writes the inherited
 * Items collection under an ITEM_ constant and names the same text in its DatabaseField attribute.
 */
#region

using System;
using PrireRel.Data;

#endregion

namespace PrireRel.General.MedCom
{
    public class MedComReceiptObject : DataObject
    {
        #region Constants

        public const string XMLTAG_ENTITY = "medComReceipt";
        public const string ITEM_RECEIPT_ID = "receiptId";
        public const string ITEM_MESSAGE_ID = "messageId";
        public const string ITEM_ENVELOPE_IDENTIFIER = "envelopeIdentifier";
        public const string ITEM_SENDER_EAN_IDENTIFIER = "senderEANIdentifier";
        public const string ITEM_RECEIPT_TYPE = "receiptType";
        public const string ITEM_TIMESTAMP = "timestamp";

        #endregion

        #region Methods

        /// <summary>
        /// The key text comes from ReceiptId, not MessageId; setting "9" stores 9, and non-numeric
        /// text throws FormatException.
        /// </summary>
        public override string UniqueKey
        {
            get { return ReceiptId.ToString(); }
            set { ReceiptId = Int32.Parse(value); }
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY;
        }

        /// <summary>
        /// Only receiptId is listed as a key tag.
        /// </summary>
        public override string[] KeyTags
        {
            get { return new string[] { ITEM_RECEIPT_ID }; }
        }

        [DatabaseField("receiptId")]
        public Int32 ReceiptId
        {
            get { return (Int32) Items[ITEM_RECEIPT_ID]; }
            set { Items[ITEM_RECEIPT_ID] = value; }
        }

        /// <summary>
        /// Refers to a message by its id, and it is not part of KeyTags.
        /// </summary>
        [DatabaseField("messageId")]
        public Int32 MessageId
        {
            get { return (Int32) Items[ITEM_MESSAGE_ID]; }
            set { Items[ITEM_MESSAGE_ID] = value; }
        }

        [DatabaseField("envelopeIdentifier")]
        public string EnvelopeIdentifier
        {
            get { return (string) Items[ITEM_ENVELOPE_IDENTIFIER]; }
            set { Items[ITEM_ENVELOPE_IDENTIFIER] = value; }
        }

        [DatabaseField("senderEANIdentifier")]
        public string SenderEANIdentifier
        {
            get { return (string) Items[ITEM_SENDER_EAN_IDENTIFIER]; }
            set { Items[ITEM_SENDER_EAN_IDENTIFIER] = value; }
        }

        [DatabaseField("receiptType")]
        public string ReceiptType
        {
            get { return (string) Items[ITEM_RECEIPT_TYPE]; }
            set { Items[ITEM_RECEIPT_TYPE] = value; }
        }

        /// <summary>
        /// Non-nullable: the getter unboxes to DateTime, so a DateTime must be stored before it is
        /// read, unlike the nullable Sent on the message object.
        /// </summary>
        [DatabaseField("timestamp")]
        public DateTime Timestamp
        {
            get { return (DateTime) Items[ITEM_TIMESTAMP]; }
            set { Items[ITEM_TIMESTAMP] = value; }
        }

        #endregion
    }
}
