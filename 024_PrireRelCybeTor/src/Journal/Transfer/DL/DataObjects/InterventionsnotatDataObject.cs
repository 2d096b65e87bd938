/*
 * Holds one interventionsnotat record in the base class's Items store, with typed properties under
 * the ITEM_ keys. UniqueKey converts the integer InterventionsnotatID to and from text. The other
 * fields are two strings and an optional context reference.
 */
using System;





namespace PrireRel.CybeTor.Journal.Transfer.DL.DataObjects

{
	/// <summary>Data class data object for interventionsnotat.</summary>

	[Serializable]

	public class InterventionsnotatDataObject : PrireRel.Data.DataObject

	{

		#region constants

		public const string XMLTAG_ENTITY = "interventionsnotat";



		public const string ITEM_INTERVENTIONSNOTAT_ID = "interventionsnotatId";

		public const string ITEM_ART = "art";

		public const string ITEM_BESKRIVELSE = "beskrivelse";

		public const string ITEM_KONTEKST_ID = "kontekstId";

		#endregion



		#region override methods

		public override string EntityTag()

		{

			return XMLTAG_ENTITY;

		}



		/// <summary>Override - return key tags in hierarchical order.</summary>

		public override string[] KeyTags

		{ 

			get

			{

				return new string[]{ XMLTAG_ENTITY};

			}

		}



		public override string UniqueKey 

		{ 

			get 

			{  

				// Example: InterventionsnotatID 8 gives "8". KontekstID plays no part in the key,
				// even though it is stored here.
				return InterventionsnotatID.ToString(); 

			} 

			set 

			{ 

				// int.Parse throws on null, on non-numeric text and on values outside the Int32
				// range, and the ID stays unassigned in those cases.
				InterventionsnotatID = int.Parse(value);

			} 

		}

		#endregion



		#region properties

		#region InterventionsnotatID ///<summary>Get/set InterventionsnotatID<para />dk: NaturligID</summary>

		/// <summary>Get/set InterventionsnotatID<para />dk: NaturligID</summary>

		[DatabaseField("interventionsnotatId")]

		public int InterventionsnotatID

		{

			get

			{

				return (int)Items[ITEM_INTERVENTIONSNOTAT_ID];

			}

			set 

			{

				Items[ITEM_INTERVENTIONSNOTAT_ID] = value;

			}

		}

		#endregion



		#region Art ///<summary>Get/set Art<para />dk: Mål / gennemførelse</summary>

		/// <summary>Get/set Art<para />dk: Mål / gennemførelse</summary>

		[DatabaseField("art")]

		public string Art

		{

			get

			{

				// Art is a string here, while InterventionDataObject declares an int? under the
				// same "art" key name, so a value moved between the two needs conversion.
				return (string)Items[ITEM_ART];

			}

			set 

			{

				Items[ITEM_ART] = value;

			}

		}

		#endregion



		#region Beskrivelse ///<summary>Get/set Beskrivelse<para />dk: Tekstlig beskrivelse</summary>

		/// <summary>Get/set Beskrivelse<para />dk: Tekstlig beskrivelse</summary>

		[DatabaseField("beskrivelse")]

		public string Beskrivelse

		{

			get

			{

				return (string)Items[ITEM_BESKRIVELSE];

			}

			set 

			{

				Items[ITEM_BESKRIVELSE] = value;

			}

		}

		#endregion



		#region KontekstID ///<summary>Get/set KontekstID<para />dk: sourceKontekstID</summary>

		/// <summary>Get/set KontekstID<para />dk: sourceKontekstId</summary>

		[DatabaseField("kontekstId")]

		public int? KontekstID

		{

			get

			{

				// KontekstID is nullable here, unlike the int KontekstID in
				// GEpjRettelseDataObject, so a stored null reads back as null instead of throwing.
				return (int?)Items[ITEM_KONTEKST_ID];

			}

			set 

			{

				Items[ITEM_KONTEKST_ID] = value;

			}

		}

		#endregion

		#endregion

	}

}
