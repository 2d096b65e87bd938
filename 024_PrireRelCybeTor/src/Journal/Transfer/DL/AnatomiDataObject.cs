/*
 * Holds one anatomi entry, storing its ID, fokus and lateralitet in the base Items table under the
 * ITEM_ keys. The typed properties and the string UniqueKey all read and write that same table.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
	namespace DataObjects
	{
		/// <summary>
		/// Patientens anatomiske status.
		/// </summary>
		public class AnatomiDataObject : DataObject
		{
			#region ENTITIES

			public const string XMLTAG_ENTITY = "anatomi";

			#endregion

			#region ITEMS

			public const string ITEM_ANATOMI_ID = "anatomiId";
			public const string ITEM_FOKUS = "fokus";
			public const string ITEM_LATERALITET = "lateralitet";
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

			/// <summary>
			/// Setting UniqueKey parses the text into AnatomiID, so "7" and AnatomiID = 7 leave the
			/// same state; non-numeric text makes int.Parse throw.
			/// </summary>
			public override string UniqueKey
			{
				get { return AnatomiID.ToString(); }
				set { AnatomiID = int.Parse(value); }
			}

			[DatabaseField("anatomiId")]
			public int AnatomiID
			{
				// Throws NullReferenceException when no ID has been stored yet.
				get { return (int)((System.Collections.Hashtable)Items)[ITEM_ANATOMI_ID]; }
				set { ((System.Collections.Hashtable)Items)[ITEM_ANATOMI_ID] = value; }
			}

			[DatabaseField("fokus")]
			public string Fokus
			{
				get { return (string)((System.Collections.Hashtable)Items)[ITEM_FOKUS]; }
                set { ((System.Collections.Hashtable)Items)[ITEM_FOKUS] = value; }
			}

			[DatabaseField("lateralitet")]
			public string Lateralitet
			{
				get { return (string)((System.Collections.Hashtable)Items)[ITEM_LATERALITET]; }
				set { ((System.Collections.Hashtable)Items)[ITEM_LATERALITET] = value; }
			}

			#endregion
		}
	}
}
