/*
 * Holds one MedCom message header as entries in the inherited Items collection: envelope data, the
 * person the message concerns, the sender and the receiver. Each typed property casts its entry on
 * read and writes straight through, and carries a DatabaseField attribute naming the same key. The
 * envelope id is the unique key and the only key tag, the same key name that MedComMessageObject
 * uses for its body. EntityTag returns the medComMessageHeader element name.
 */
using System;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using PrireRel.Framework;
using PrireRel.General; 
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.MedCom.DL
{
	public class MedComMessageHeaderObject : DataObject
	{
		#region members
		/// <summary>
		/// Unlike the contact and message objects, this hides the base tag with a const, so its
		/// value is fixed when callers are built.
		/// </summary>
		public new const string XMLTAG_ENTITY = "medComMessageHeader";
		/// <summary>
		/// The three envelope keys come first, then message, person, sender and receiver keys; each
		/// literal also appears in a DatabaseField attribute below.
		/// </summary>
		public const string ITEM_MEDCOM_ENVELOPE_SENT_DATE = "medComEnvelopeSentDate";
		public const string ITEM_MEDCOM_ENVELOPE_ID = "medComEnvelopeId";
		public const string ITEM_MEDCOM_ENVELOPE_ACKNOWLEDGEMENT_CODE = "medComEnvelopeAcknowledgementCode";
		/// <summary>
		/// This key is "medComMessageId", while MedComMessageObject's constant of the same name
		/// holds "medComEnvelopeId"; the two are different entries.
		/// </summary>
		public const string ITEM_MEDCOM_MESSAGE_ID = "medComMessageId";
        public const string ITEM_MEDCOM_MESSAGE_STATISTICAL_CODE = "medComMessageStatisticalCode";
        public const string ITEM_MEDCOM_MESSAGE_PERSON_TYPE = "medComMessagePersonType";
        public const string ITEM_MEDCOM_MESSAGE_PERSON_CPR = "medComMessagePersonCPR";
        public const string ITEM_MEDCOM_MESSAGE_PERSON_FIRST_NAME = "medComMessagePersonFirstName";
        public const string ITEM_MEDCOM_MESSAGE_PERSON_LAST_NAME = "medComMessagePersonLastName";
        public const string ITEM_MEDCOM_MESSAGE_SENDER_EAN_ID = "medComMessageSenderEANId";
        public const string ITEM_MEDCOM_MESSAGE_SENDER_ID = "medComMessageSenderId";
        public const string ITEM_MEDCOM_MESSAGE_SENDER_ORGANISATION_NAME = "medComMessageSenderOrganisationName";
		public const string ITEM_MEDCOM_MESSAGE_RECEIVER_EAN_ID = "medComMessageReceiverEANId";
		public const string ITEM_MEDCOM_MESSAGE_RECEIVER_ID = "medComMessageReceiverId";
		public const string ITEM_MEDCOM_MESSAGE_RECEIVER_ORGANISATION_NAME = "medComMessageReceiverOrganisationName";
		#endregion

		public MedComMessageHeaderObject() : base()
		{
		}

		#region Public members
		/// <summary>
		/// Sent date of the envelope, the only non-string field on the header.
		/// </summary>
		[DatabaseField("medComEnvelopeSentDate")]
        public DateTime MedComEnvelopeSentDate
        {
            get
            {
                // Unboxing to DateTime throws when the entry is null or of another type, unlike
                // the string getters, which return null for a null entry.
                return (DateTime)Items[ITEM_MEDCOM_ENVELOPE_SENT_DATE];
            }
            set
            {
                Items[ITEM_MEDCOM_ENVELOPE_SENT_DATE] = value;
            }
        }

        /// <summary>
        /// Envelope id; UniqueKey reads and writes this same entry.
        /// </summary>
        [DatabaseField("medComEnvelopeId")]
		public string MedComEnvelopeId
		{
			get
			{
				return (string)Items[ITEM_MEDCOM_ENVELOPE_ID];
			}
			set
			{
				Items[ITEM_MEDCOM_ENVELOPE_ID] = value;
			}
		}

		/// <summary>
		/// Acknowledgement code of the envelope, kept as text.
		/// </summary>
		[DatabaseField("medComEnvelopeAcknowledgementCode")]
		public string MedComEnvelopeAcknowledgementCode
		{
			get
			{
				return (string)Items[ITEM_MEDCOM_ENVELOPE_ACKNOWLEDGEMENT_CODE];
			}
			set
			{
				Items[ITEM_MEDCOM_ENVELOPE_ACKNOWLEDGEMENT_CODE] = value;
			}
		}

        [DatabaseField("medComMessageId")]
        public string MedComMessageId
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_ID];
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_ID] = value;
            }
        }

        /// <summary>
        /// Statistical code of the message, stored as text with no checks.
        /// </summary>
        [DatabaseField("medComMessageStatisticalCode")]
        public string MedComMessageStatisticalCode
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_STATISTICAL_CODE];
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_STATISTICAL_CODE] = value;
            }
        }

        /// <summary>
        /// The person type, CPR, first name and last name describe the person the message concerns.
        /// </summary>
        [DatabaseField("medComMessagePersonType")]
        public string MedComMessagePersonType
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_PERSON_TYPE];
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_PERSON_TYPE] = value;
            }
        }

        /// <summary>
        /// The CPR is held as a string, so no format is checked here.
        /// </summary>
        [DatabaseField("medComMessagePersonCPR")]
        public string MedComMessagePersonCPR
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_PERSON_CPR];
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_PERSON_CPR] = value;
            }
        }

        [DatabaseField("medComMessagePersonFirstName")]
        public string MedComMessagePersonFirstName
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_PERSON_FIRST_NAME];
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_PERSON_FIRST_NAME] = value;
            }
        }

        [DatabaseField("medComMessagePersonLastName")]
        public string MedComMessagePersonLastName
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_PERSON_LAST_NAME];
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_PERSON_LAST_NAME] = value;
            }
        }

        /// <summary>
        /// Sender identity in three parts: EAN id, id and organisation name.
        /// </summary>
        [DatabaseField("medComMessageSenderEANId")]
        public string MedComMessageSenderEANId
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_SENDER_EAN_ID];
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_SENDER_EAN_ID] = value;
            }
        }

        [DatabaseField("medComMessageSenderId")]
        public string MedComMessageSenderId
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_SENDER_ID]; 
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_SENDER_ID] = value;
            }
        }

        [DatabaseField("medComMessageSenderOrganisationName")]
        public string MedComMessageSenderOrganisationName
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_MESSAGE_SENDER_ORGANISATION_NAME];
            }
            set
            {
                Items[ITEM_MEDCOM_MESSAGE_SENDER_ORGANISATION_NAME] = value;
            }
        }

		/// <summary>
		/// Receiver identity mirrors the sender: EAN id, id and organisation name.
		/// </summary>
		[DatabaseField("medComMessageReceiverEANId")]
		public string MedComMessageReceiverEANId
		{
			get
			{
				return (string)Items[ITEM_MEDCOM_MESSAGE_RECEIVER_EAN_ID];
			}
			set
			{
				Items[ITEM_MEDCOM_MESSAGE_RECEIVER_EAN_ID] = value;
			}
		}
		[DatabaseField("medComMessageReceiverId")]
		public string MedComMessageReceiverId
		{
			get
			{
				return (string)Items[ITEM_MEDCOM_MESSAGE_RECEIVER_ID];
			}
			set
			{
				Items[ITEM_MEDCOM_MESSAGE_RECEIVER_ID] = value;
			}
		}
		[DatabaseField("medComMessageReceiverOrganisationName")]
		public string MedComMessageReceiverOrganisationName
		{
			get
			{
				return (string)Items[ITEM_MEDCOM_MESSAGE_RECEIVER_ORGANISATION_NAME];
			}
			set
			{
				Items[ITEM_MEDCOM_MESSAGE_RECEIVER_ORGANISATION_NAME] = value;
			}
		}

		#endregion // Public members

		#region implementation of DataObject abstract interface
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		/// <summary>
		/// UniqueKey is an alias for MedComEnvelopeId, so setting either one changes the same Items
		/// entry.
		/// </summary>
		public override string UniqueKey
		{
			get
			{
				return MedComEnvelopeId;
			}
			set
			{
				MedComEnvelopeId = value;
			}
		}

		/// <summary>
		/// Returns a new one-element array naming the envelope id key on each call.
		/// </summary>
		public override string[] KeyTags
		{
			get
			{
				return new string [] { ITEM_MEDCOM_ENVELOPE_ID };
			}
		}
		#endregion // implementation of DataObject abstract interface
	}
}
