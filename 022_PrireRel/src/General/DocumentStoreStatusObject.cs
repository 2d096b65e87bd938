namespace PrireRel.General
{
	using System;
	using PrireRel.Data;

	/// <summary>
	/// Represents a <strong>DocumentStoreStatus</strong>. 
	/// </summary>
	/// <remarks>
	/// This is a Structure, it is not intelligent!
	/// </remarks>
	public class DocumentStoreStatusObject : DataObject
	{
		public const string XMLTAG_ENTITY			= "documentStoreStatus";
		public const string ITEM_DOCUMENT_HISTORYID		= "document_HistoryId";
		public const string ITEM_DOCUMENTID		= "documentId";
		public const string ITEM_DOCUMENTEDBY		= "documentedBy";
		public const string ITEM_DOCUMENTED		= "documented";
		public const string ITEM_DECIDEDBY		= "decidedBy";
		public const string ITEM_DECIDED		= "decided";
		public const string ITEM_DOCUMENTSTORESTATUSID		= "documentStoreStatusId";
		public const string ITEM_SENTTONEMSMS		= "sentToNemSMS";
		public const string ITEM_SENTTONEMSMSBY		= "sentToNemSMSBy";

		// Values of DocumentStoreStatusId.
		public const int STATUSID_CURRENT		= 0;
		public const int STATUSID_APPROVED		= 1;
		public const int STATUSID_DELETED		= 2;
		public const int STATUSID_PROTECTED		= 3;

		/// <summary>
		/// ctor.
		/// </summary>
		public DocumentStoreStatusObject()
		{
		}

		#region Object properties	
		/// <summary>
		/// The unique identifier of the object
		/// </summary>
		public override string UniqueKey
		{
			// The key is the history id written as plain decimal text, and the setter parses it
			// back with Int32.Parse, so a non-numeric or out-of-range value throws instead of
			// being ignored.
			get { return Document_HistoryId.ToString(); }
			set { Document_HistoryId = Int32.Parse(value); }
		}
/// <summary>
/// XML string to follow provided format definned by TMCStandards.xsd
/// </summary>
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}
		/// <summary>
		/// An array representing the keys of the object
		/// </summary>
		public override string[] KeyTags
		{
			get
			{
				// A fresh array is built on every read, so callers can change it without affecting
				// other callers.
				return new string[] { ITEM_DOCUMENT_HISTORYID };
			}
		}
		#endregion
		#region Database object properties
		/// <summary>
		/// Database item Document_HistoryId
		/// </summary>
		[DatabaseField("document_HistoryId")]
		public Int32 Document_HistoryId 
		{
			// The non-nullable getters unbox directly and throw if the item is missing or holds a
			// different type, so the items must be set before they are read.
			get { return (Int32)Items[ITEM_DOCUMENT_HISTORYID]; }
			set{ Items[ITEM_DOCUMENT_HISTORYID] = value; }
		}
		/// <summary>
		/// Database item DocumentId
		/// </summary>
		[DatabaseField("documentId")]
		public Int32 DocumentId 
		{
			get { return (Int32)Items[ITEM_DOCUMENTID]; }
			set{ Items[ITEM_DOCUMENTID] = value; }
		}
		/// <summary>
		/// Database item DocumentedBy
		/// </summary>
		[DatabaseField("documentedBy")]
		public Int32 DocumentedBy 
		{
			get { return (Int32)Items[ITEM_DOCUMENTEDBY]; }
			set{ Items[ITEM_DOCUMENTEDBY] = value; }
		}
		/// <summary>
		/// Database item Documented
		/// </summary>
		[DatabaseField("documented")]
		public DateTime Documented 
		{
			get { return (DateTime)Items[ITEM_DOCUMENTED]; }
			set{ Items[ITEM_DOCUMENTED] = value; }
		}
		/// <summary>
		/// Database item DecidedBy
		/// </summary>
		[DatabaseField("decidedBy")]
		public Nullable<Int32> DecidedBy 
		{
			// Deciding and sending may not have happened yet, so these fields are nullable and can
			// be read before they are set.
			get { return (Nullable<Int32>)Items[ITEM_DECIDEDBY]; }
			set{ Items[ITEM_DECIDEDBY] = value; }
		}
		/// <summary>
		/// Database item Decided
		/// </summary>
		[DatabaseField("decided")]
		public Nullable<DateTime> Decided 
		{
			get { return (Nullable<DateTime>)Items[ITEM_DECIDED]; }
			set{ Items[ITEM_DECIDED] = value; }
		}
		/// <summary>
		/// Database item DocumentStoreStatusId
		/// </summary>
		[DatabaseField("documentStoreStatusId")]
		public Int32 DocumentStoreStatusId 
		{
			get { return (Int32)Items[ITEM_DOCUMENTSTORESTATUSID]; }
			set{ Items[ITEM_DOCUMENTSTORESTATUSID] = value; }
		}
		/// <summary>
		/// Database item SentToNemSMS
		/// </summary>
		[DatabaseField("sentToNemSMS")]
		public Nullable<DateTime> SentToNemSMS 
		{
			get { return (Nullable<DateTime>)Items[ITEM_SENTTONEMSMS]; }
			set{ Items[ITEM_SENTTONEMSMS] = value; }
		}
		/// <summary>
		/// Database item SentToNemSMSBy
		/// </summary>
		[DatabaseField("sentToNemSMSBy")]
		public Nullable<Int32> SentToNemSMSBy 
		{
			get { return (Nullable<Int32>)Items[ITEM_SENTTONEMSMSBY]; }
			set{ Items[ITEM_SENTTONEMSMSBY] = value; }
		}
		#endregion
	}
}
