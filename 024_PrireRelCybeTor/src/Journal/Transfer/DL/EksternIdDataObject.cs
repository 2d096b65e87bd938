/*
 * Holds one eksternId record, whose string ID doubles as the UniqueKey with no conversion. It also
 * holds a domaene and two local identifiers, one numeric and one textual, and all values live in
 * the base Items table.
 */
using PrireRel.Data;
using System.Collections;


namespace PrireRel.CybeTor.Journal.Transfer.DL
{
	/// <summary>
	/// CPR
	/// </summary>
	namespace DataObjects
	{
		public class EksternIdDataObject : DataObject
		{
		    #region ENTITIES

			public const string XMLTAG_ENTITY = "eksternId";

			#endregion

		    #region ITEMS

			public const string ITEM_EKSTERN_ID = "eksternId";
			public const string ITEM_DOMAENE = "domaene";
			public const string ITEM_LOKAL_NUM_ID = "lokalNumId";
			public const string ITEM_LOKAL_STR_ID = "lokalStrId";

			#endregion

		    #region METHODS

			public override string EntityTag()
			{
				// ITEM_EKSTERN_ID and XMLTAG_ENTITY hold the same text, so the entity tag is
				// "eksternId" either way.
				return ITEM_EKSTERN_ID;
			}

			#endregion

		    #region PROPERTIES

			public override string[] KeyTags
			{
				get { return new string[] {ITEM_EKSTERN_ID}; }
			}

			/// <summary>
			/// UniqueKey passes the string straight through, so null or empty values are stored as
			/// given and no parsing can fail.
			/// </summary>
			public override string UniqueKey
			{
                get { return EksternID; }
                set { EksternID = value; }
			}

			[DatabaseField("eksternId")]
			public string EksternID
			{
                get { return (string)((Hashtable)Items)[ITEM_EKSTERN_ID] ; }
                set { ((Hashtable)Items)[ITEM_EKSTERN_ID] = value; }
			}

			[DatabaseField("domaene")]
            public string Domaene
			{
                get { return (string)((Hashtable)Items)[ITEM_DOMAENE] ; }
                set { ((Hashtable)Items)[ITEM_DOMAENE] = value; }
			}

			[DatabaseField("lokalNumId")]
			public int? LokalNumID
			{
				// LokalNumID reads null when unset; LokalStrID is its string counterpart.
				get { return (int?)((Hashtable) Items)[ITEM_LOKAL_NUM_ID]; }
				set { ((Hashtable) Items)[ITEM_LOKAL_NUM_ID] = value; }
			}

			[DatabaseField("lokalStrId")]
			public string LokalStrID
			{
                get { return (string)((Hashtable)Items)[ITEM_LOKAL_STR_ID]; }
                set { ((Hashtable)Items)[ITEM_LOKAL_STR_ID] = value; }
			}

			#endregion
		}
	}
}
