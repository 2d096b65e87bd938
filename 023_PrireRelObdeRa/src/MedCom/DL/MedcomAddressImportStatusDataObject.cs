/*
 * Holds one status report for an import job: its state text and counts of records skipped,
 * created, updated and removed. The import screen shows these values.
 */
namespace PrireRel.ObdeRa.MedCom.DL
{
    using PrireRel.Data;

    public class MedcomAddressImportStatusDataObject : DataObject
	{
		public const string XMLTAG_ENTITY = "medcomAddressImportStatus";
		public const string ITEMS_JOB_ID = "jobId";
		public const string ITEMS_SKIPPED = "skipped";
		public const string ITEMS_UPDATED = "updated";
		public const string ITEMS_CREATED = "created";
		public const string ITEMS_REMOVED = "removed";
		public const string ITEMS_STATE = "state";

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		/// <summary>
		/// Both key members are auto-properties without initializers. KeyTags has no setter, so it
		/// always returns null.
		/// </summary>
		public override string UniqueKey { get; set; }
		public override string[] KeyTags { get; }

		/// <summary>
		/// Unlike the other fields, JobId has no DatabaseField attribute.
		/// </summary>
		public string JobId
		{
			get { return (string)Items[ITEMS_JOB_ID]; }
			set { Items[ITEMS_JOB_ID] = value; }
		}

		[DatabaseField("state")]
		public string State
		{
			get { return (string)Items[ITEMS_STATE]; }
			set { Items[ITEMS_STATE] = value; }
		}

		/// <summary>
		/// The count getters unbox with (int), so a missing or null count throws instead of reading
		/// 0.
		/// </summary>
		[DatabaseField("skipped")]
		public int Skipped
		{
			get { return (int)Items[ITEMS_SKIPPED]; }
			set { Items[ITEMS_SKIPPED] = value; }
		}

		[DatabaseField("created")]
		public int Created
		{
			get { return (int)Items[ITEMS_CREATED]; }
			set { Items[ITEMS_CREATED] = value; }
		}

		[DatabaseField("updated")]
		public int Updated
		{
			get { return (int)Items[ITEMS_UPDATED]; }
			set { Items[ITEMS_UPDATED] = value; }
		}

		[DatabaseField("removed")]
		public int Removed
		{
			get { return (int)Items[ITEMS_REMOVED]; }
			set { Items[ITEMS_REMOVED] = value; }
		}
	}
}
