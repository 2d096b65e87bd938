/*
 * Links a forloeb ID to an optional diagnose ID, both held in the base Items table, and uses the
 * forloeb ID as its string UniqueKey.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
	using System.Collections;
	using static PrireRel.Data.Statics;

	namespace DataObjects
	{
        public class ForloebSymboliseringDataObject : DataObject
		{
			#region ENTITIES

            public const string XMLTAG_ENTITY = "forloebSymbolisering";

			#endregion

			#region ITEMS

			public const string ITEM_FORLOEB_ID = "forloebId";
            public const string ITEM_DIAGNOSE_ID = "diagnoseId";
			
            #endregion

			#region METHODS

			public override string EntityTag()
			{
				return XMLTAG_ENTITY;
			}

			#endregion

			#region PROPERTIES

			public override string[] KeyTags
			{
				get { return new string[] { XMLTAG_ENTITY }; }
			}

			public override string UniqueKey
			{
                // Unlike ForloebDataObject, this setter parses the text, so the entry holds a
                // boxed int rather than the text; "5" becomes 5, and bad text throws from
                // int.Parse.
                get { return this.ForloebID.ToString();  }
                set { ForloebID = int.Parse( value); }
			}

			[DatabaseField("forloebId")]
			public int ForloebID
			{
                // The (int) unbox throws NullReferenceException before an ID is set, whereas
                // DiagnoseID reads null.
                get { return (int)((Hashtable)Items)[ITEM_FORLOEB_ID]; }
                set { ((Hashtable)Items)[ITEM_FORLOEB_ID] = value; }
			}

			[DatabaseField("diagnoseId")]
			public int? DiagnoseID
			{
                get { return (int?)((Hashtable)Items)[ITEM_DIAGNOSE_ID]; }
                set { ((Hashtable)Items)[ITEM_DIAGNOSE_ID] = value; }
			}

			#endregion
		}
	}
}
