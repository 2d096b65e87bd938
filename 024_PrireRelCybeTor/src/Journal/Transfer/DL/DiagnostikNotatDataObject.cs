/*
 * Holds one diagnostikNotat: its integer ID, a beskrivelse string and an optional kontekstId. All
 * three are stored in the base Items table and exposed through typed properties and a string
 * UniqueKey.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
	using System.Collections;
	using static PrireRel.Data.Statics;

	namespace DataObjects
	{
	    /// <summary>
		/// Diagnostik notat created for the patient.
		/// </summary>
		public class DiagnostikNotatDataObject : DataObject
		{
			#region ENTITIES

			public const string XMLTAG_ENTITY = "diagnostikNotat";

			#endregion

			#region ITEMS

            public const string ITEM_DIAGNOSTIK_NOTAT_ID = "diagnostikNotatId";
            public const string ITEM_BESKRIVELSE = "beskrivelse";
			public const string ITEM_KONTEKST_ID = "kontekstId";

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
			/// UniqueKey uses DiagnostikNotatID, not KontekstID; "9" sets the ID to 9, and a
			/// non-numeric value throws from int.Parse.
			/// </summary>
			public override string UniqueKey
			{
                get { return DiagnostikNotatID.ToString(); }
                set { DiagnostikNotatID = int.Parse(value); }
			}

			[DatabaseField("diagnostikNotatId")]
			public int DiagnostikNotatID
			{
                // Throws NullReferenceException when read before an ID is stored.
                get { return (int)((Hashtable)Items)[ITEM_DIAGNOSTIK_NOTAT_ID]; }
                set { ((Hashtable)Items)[ITEM_DIAGNOSTIK_NOTAT_ID] = value; }
			}

			[DatabaseField("beskrivelse")]
			public string Beskrivelse
			{
                get { return (string) ((Hashtable) Items)[ITEM_BESKRIVELSE]; }
                set { ((Hashtable)Items)[ITEM_BESKRIVELSE] = value; }
			}

			[DatabaseField("kontekstId")]
			public int? KontekstID
			{
				// KontekstID is nullable here, unlike the required key in
				// DiagnoseStatusDataObject, so a note with no context reads as null.
				get { return (int?) ((Hashtable) Items)[ITEM_KONTEKST_ID]; }
				set { ((Hashtable) Items)[ITEM_KONTEKST_ID] = value; }
			}
			#endregion
		}
	}
}
