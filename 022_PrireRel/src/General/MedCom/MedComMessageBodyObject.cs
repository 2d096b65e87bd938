using System;
using PrireRel.Data;

namespace PrireRel.General.MedCom
{
    /// <summary>
    /// MedComMessageBody object, containing the REAL MedCom message body. This may or may not be an XML
    /// document.
    /// </summary>
    public class MedComMessageBodyObject : DataObject
    {
        #region Constants

        /// <summary>
        /// XML Tag for this entity
        /// </summary>
        public const string XMLTAG_ENTITY = "medComMessageBody";
        /// <summary>
        /// Message id field, contains a reference to the TMC DB medcom message object that this 
        /// message body links to
        /// </summary>
        public const string ITEM_MESSAGE_ID = "messageId";
        /// <summary>
        /// Medcom message body (real MedCom message body)
        /// </summary>
        public const string ITEM_MESSAGE_BODY = "messageBody";

        #endregion

        #region Methods

        /// <summary>
        /// Unique key of the object,
        /// This value is messageId. 
        /// </summary>
        public override string UniqueKey
        {
            // The message id doubles as the unique key, so each message has at most one body
            // record.
            get { return MessageId.ToString(); }
            // Int32.Parse throws on a non-numeric key, so the key string must be a plain integer.
            set { MessageId = Int32.Parse(value); }
        }

        /// <summary>
        /// Returns the entity tag for this object
        /// </summary>
        /// <returns>Returns the entity tag for this object</returns>
        public override string EntityTag()
        {
            return MedComMessageBodyObject.XMLTAG_ENTITY;
        }

        /// <summary>
        /// Returns the key tags for this object
        /// The messageId is the only key
        /// </summary>
        public override string[] KeyTags
        {
            // Only the message id is sent as a key, so lookups and saves match the body by its
            // message alone.
            get { return new string[] { MedComMessageBodyObject.ITEM_MESSAGE_ID }; }
        }

        /// <summary>
        /// Stores the messageId field. 
        /// </summary>
        [DatabaseField("messageId")]
        public Int32 MessageId
        {
            // The cast throws when the message id item is unset or not a boxed Int32.
            get { return (Int32)Items[MedComMessageBodyObject.ITEM_MESSAGE_ID]; }
            set { Items[MedComMessageBodyObject.ITEM_MESSAGE_ID] = value; }
        }

        /// <summary>
        /// Stores the message body (XML string)
        /// </summary>
        [DatabaseField("messageBody")]
        public string MessageBody
        {
            // The body may not be XML, so callers should not assume it parses as an XML document.
            get { return (string)Items[MedComMessageBodyObject.ITEM_MESSAGE_BODY]; }
            set { Items[MedComMessageBodyObject.ITEM_MESSAGE_BODY] = value; }
        }
        #endregion
    }
}
