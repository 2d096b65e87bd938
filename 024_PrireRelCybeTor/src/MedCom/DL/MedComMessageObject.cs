/*
 * Stores a MedCom message as raw XML text, keyed by envelope id, in the inherited Items
 * collection. UniqueKey and MedComEnvelopeId read and write the same entry, and
 * MedComXMLMessageDocument parses the stored text into a new XmlDocument on every read.
 */
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Data.XMLCommands;
using PrireRel.Framework;
using PrireRel.General; using System.Xml; 
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.MedCom.DL
{
	public class MedComMessageObject : DataObject
	{
        #region members
        public static new string XMLTAG_ENTITY = "medComMessage";
        /// <summary>
        /// Despite its name, this constant holds the envelope id key, which is what ties a message
        /// to its header.
        /// </summary>
        public const string ITEM_MEDCOM_MESSAGE_ID = "medComEnvelopeId";
        public const string ITEM_MEDCOM_XML_MESSAGE = "medComXMLMessage";
        #endregion

		public MedComMessageObject() : base()
		{
		}

		#region implementation of DataObject abstract interface
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		/// <summary>
		/// UniqueKey and MedComEnvelopeId share this entry, so setting one is visible through the
		/// other.
		/// </summary>
		public override string UniqueKey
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

		public override string[] KeyTags
		{
			get
			{
				return new string [] { ITEM_MEDCOM_MESSAGE_ID };
			}
		}
		#endregion

		#region Public members
		[DatabaseField("medComEnvelopeId")]
        public string MedComEnvelopeId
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

        [DatabaseField("medComXMLMessage")]
        public string MedComXMLMessage
        {
            get
            {
                return (string)Items[ITEM_MEDCOM_XML_MESSAGE];
            }
            set
            {
                Items[ITEM_MEDCOM_XML_MESSAGE] = value;
            }
        }

        /// <summary>
        /// Read-only, so edits to the returned document never reach Items; assign MedComXMLMessage
        /// to store new text.
        /// </summary>
        public XmlDocument MedComXMLMessageDocument
        {
            get
            {
                XmlDocument docRet = new XmlDocument();
                // LoadXml throws an XmlException if the stored text is not well-formed XML.
                docRet.LoadXml((string)this.Items[ITEM_MEDCOM_XML_MESSAGE]);
                return docRet;
            }
        }
        #endregion
	}
}
