/*
 * Carries a behandlerList for the checkBehandler request as an untyped ArrayList in the base Items
 * table, and maps the child tag dentist to a new DentistObject.
 */
using System;
using PrireRel.Data;
using System.Collections;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
    namespace DataObjects
    {
        public class CheckBehandlerDataObject : DataObject
        {
            #region ENTITIES

            public const string ENTITY_TAG = "checkBehandler";

            #endregion

		    #region ITEMS

            /// <summary>
            /// The key is private, so outside code reaches the list only through BehandlerList.
            /// </summary>
            private const string ITEM_BEHANDLER_LIST = "behandlerList";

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

			[DatabaseField("behandlerList")]
			public ArrayList BehandlerList
			{
                // Returns null until a list is stored; the elements are untyped, so callers must
                // cast them.
                get { return (ArrayList)((Hashtable)Items)[ITEM_BEHANDLER_LIST]; }
                set { ((Hashtable)Items)[ITEM_BEHANDLER_LIST] = value; }
			}
            #endregion
            
            public override DataObject GetChildObject(string ChildTagName)
            {
                // The match is exact and case-sensitive; any other tag, including null, throws an
                // exception whose message names it.
                if (ChildTagName == "dentist")
                {
                    return new CybeTor.Dentist.DL.DentistObject();
                }
                else
                {
                    throw new Exception("Unknown child object " + ChildTagName);
                }
            }
        }
    }
}
