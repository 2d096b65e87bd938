/*
 * Carries the sksList for a checkSKS request as an ArrayList stored in the base Items table under
 * a private key, with a fixed entity and key tag.
 */
using System;
using PrireRel.Data;
using System.Collections;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
    namespace DataObjects
    {
        public class CheckSKSListDataObject : DataObject
        {
            #region ENTITIES

            public const string ENTITY_TAG = "checkSKS";

            #endregion

		    #region ITEMS

            private const string ITEM_SKS_LIST = "sksList";

			#endregion

		    #region METHODS

			public override string EntityTag()
			{
				return ENTITY_TAG;
			}

			#endregion

		    #region PROPERTIES

			public override string[] KeyTags
			{
				get { return new string[] {ENTITY_TAG}; }
			}

			public override string UniqueKey
			{
				get { throw new Exception("The method or operation is not implemented."); }
				set { throw new Exception("The method or operation is not implemented."); }
			}

			[DatabaseField("sksList")]
			public ArrayList SKSList
			{
                // Yields null before a list is set, and throws InvalidCastException if something
                // other than an ArrayList was stored under the key.
                get { return (ArrayList)((Hashtable)Items)[ITEM_SKS_LIST]; }
                set { ((Hashtable)Items)[ITEM_SKS_LIST] = value; }
			}
            #endregion
        }
    }
}
