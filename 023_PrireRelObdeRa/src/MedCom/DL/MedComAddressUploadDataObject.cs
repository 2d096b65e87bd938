/*
 * Carries one block of upload text to the server, under the XML element "medcomUploadData".
 */
namespace PrireRel.ObdeRa.MedCom.DL
{
    using PrireRel.Data;
    using PrireRel.Data.Filters;

    public class MedComAddressUploadDataObject : DataObject
	{
		public const string XML_TAG_ENTITY = "medcomUploadData";
		public const string ITEM_DATA = "data";
		public override string UniqueKey { get; set; }
		/// <summary>
		/// This get-only auto-property has no initializer, so it returns null, and UniqueKey stays
		/// null until it is set.
		/// </summary>
		public override string[] KeyTags { get; }

		[DatabaseField("data")]
		public string Data
		{
		    get { return (string) Items[ITEM_DATA]; }
            set { Items[ITEM_DATA] = value;}
		}

		public override string EntityTag()
		{
			return XML_TAG_ENTITY;
		}
	}
}
