/*
 * Holds the server's answer to an import upload, the job id. CheckState needs this id to query the
 * job's status.
 */
using PrireRel.Data;

namespace PrireRel.ObdeRa.MedCom.DL
{
    public class MedcomAddressImportCommandOutputDataObject : DataObject
	{
		public const string XML_TAG_ENTITY = "medcomAddressImportResponse";
		public const string ITEMS_JOB_ID = "jobId";

		#region DataObject members
		public override string[] KeyTags
		{
			get
			{
				return new string[] {XML_TAG_ENTITY};
			}
		}

		/// <summary>
		/// Shares the jobId entry with JobId. The getter calls ToString on the stored value, so it
		/// throws when no job id is stored.
		/// </summary>
		public override string UniqueKey 
		{
			get { return Items[ITEMS_JOB_ID].ToString(); }
			set { Items[ITEMS_JOB_ID] = value; }
		}

		[DatabaseField("jobId")]
		public string JobId {
			get { return (string) Items[ITEMS_JOB_ID]; }
			set { Items[ITEMS_JOB_ID] = value; }
		}

		#endregion

		public override string EntityTag()
		{
			return XML_TAG_ENTITY;
		}
	}
}
