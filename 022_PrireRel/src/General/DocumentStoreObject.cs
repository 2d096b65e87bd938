/*
 * Holds one document-store entry as named values in the inherited Items collection. Each property
 * reads and writes its entry under an ITEM_ tag, and its DatabaseField attribute names the
 * matching field. The document id alone is the key, both as the UniqueKey text and as the single
 * KeyTags entry. GetChildObject supplies a new DocumentStoreStatusObject for each
 * documentStoreStatus child tag. The Status list keeps those statuses newest first, and
 * StatusObject returns its first entry.
 */
namespace PrireRel.General
{
	using System;
	using System.Collections.Generic;
	using PrireRel.Data;

	/// <summary>
	/// A document kept in the document store, with its status history (newest first).
	/// </summary>
	public class DocumentStoreObject : DataObject
	{
		public const string XMLTAG_ENTITY			= "documentStore";
		public const string ITEM_DOCUMENTID		= "documentId";
		public const string ITEM_DOCUMENTTYPE		= "documentType";
		public const string ITEM_DOCUMENTDESCRIPTION		= "documentDescription";
		public const string ITEM_ORIGINALFILENAME		= "originalFilename";
		public const string ITEM_UNIQUEFILENAME		= "uniqueFilename";
		public const string ITEM_CONTENTTYPE		= "contentType";
		public const string ITEM_PRIVILEDGED		= "priviledged";
		/// <summary>
		/// AddDocumentStoreStatus tests for this key before it reads Status, so a document without
		/// the key starts a new, empty history.
		/// </summary>
		public const string ITEM_STATUS		= "status";

		public DocumentStoreObject()
		{
		}

		/// <summary>
		/// The status history comes as documentStoreStatus children.
		/// </summary>
		public override DataObject GetChildObject(string ChildTagName)
		{
			switch (ChildTagName)
			{
				case DocumentStoreStatusObject.XMLTAG_ENTITY:
					return new DocumentStoreStatusObject();
				default:
					// Any other child tag gets null.
					return null;
			}
		}

		#region Object properties
		public override string UniqueKey
		{
			get { return DocumentId.ToString(); }
			// Int32.Parse needs digits: "42" sets DocumentId to 42, while a non-numeric key throws
			// FormatException.
			set { DocumentId = Int32.Parse(value); }
		}

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		public override string[] KeyTags
		{
			get
			{
				// A new array is built on each call, holding only the document id tag.
				return new string[] { ITEM_DOCUMENTID };
			}
		}
		#endregion

		#region Database object properties
		[DatabaseField("documentId")]
		public Int32 DocumentId
		{
			// The getter casts back to Int32, so the value stored under this tag must be a boxed
			// Int32.
			get { return (Int32)Items[ITEM_DOCUMENTID]; }
			set { Items[ITEM_DOCUMENTID] = value; }
		}

		[DatabaseField("documentType")]
		public string DocumentType
		{
			get { return (string)Items[ITEM_DOCUMENTTYPE]; }
			set { Items[ITEM_DOCUMENTTYPE] = value; }
		}

		[DatabaseField("documentDescription")]
		public string DocumentDescription
		{
			get { return (string)Items[ITEM_DOCUMENTDESCRIPTION]; }
			set { Items[ITEM_DOCUMENTDESCRIPTION] = value; }
		}

		[DatabaseField("originalFilename")]
		public string OriginalFilename
		{
			get { return (string)Items[ITEM_ORIGINALFILENAME]; }
			set { Items[ITEM_ORIGINALFILENAME] = value; }
		}

		[DatabaseField("uniqueFilename")]
		public string UniqueFilename
		{
			get { return (string)Items[ITEM_UNIQUEFILENAME]; }
			set { Items[ITEM_UNIQUEFILENAME] = value; }
		}

		[DatabaseField("contentType")]
		public string ContentType
		{
			get { return (string)Items[ITEM_CONTENTTYPE]; }
			set { Items[ITEM_CONTENTTYPE] = value; }
		}

		/// <summary>
		/// 1 when the document is marked as privileged.
		/// </summary>
		[DatabaseField("priviledged")]
		public Int32 Priviledged
		{
			get { return (Int32)Items[ITEM_PRIVILEDGED]; }
			set { Items[ITEM_PRIVILEDGED] = value; }
		}

		/// <summary>
		/// The status history, newest first: Status[0] is the current status.
		/// </summary>
		[DatabaseField("status")]
		public List<DocumentStoreStatusObject> Status
		{
			get { return (List<DocumentStoreStatusObject>)Items[ITEM_STATUS]; }
			set { Items[ITEM_STATUS] = value; }
		}
		#endregion

		/// <summary>
		/// The current status, or null when the document has none.
		/// </summary>
		public DocumentStoreStatusObject StatusObject
		{
			// A null history and an empty history both give null, so callers need not check Status
			// first.
			get { return Status != null && Status.Count > 0 ? Status[0] : null; }
		}
	}
}
