/*
 * Holds one gEpjRettelse record as values in the base class's Items store, keyed by the ITEM_
 * strings, with typed properties that cast on read and store the given value on write. EntityTag
 * and KeyTags both expose the single tag "gEpjRettelse". UniqueKey converts the integer KontekstID
 * to and from text, so a KontekstID entry holding a boxed int must be in place before the key is
 * read. The two correction references are nullable ints, and the remaining five fields are
 * strings.
 */
using System;





namespace PrireRel.CybeTor.Journal.Transfer.DL.DataObjects

{
	/// <summary>Data class data object for gEpjRettelse.</summary>

	[Serializable]

	public class GEpjRettelseDataObject : PrireRel.Data.DataObject

	{

		#region constants

		/// <summary>
		/// Entity name returned by EntityTag, and also the only element of KeyTags, because this
		/// object has no parent tags above it.
		/// </summary>
		public const string XMLTAG_ENTITY = "gEpjRettelse";



		/// <summary>
		/// Each ITEM_ constant is the Items key its property reads and writes, and it has the same
		/// text as that property's DatabaseField attribute. The attribute repeats the literal
		/// rather than using the constant, so renaming a column means editing both.
		/// </summary>
		public const string ITEM_KONTEKST_ID = "kontekstId";

		public const string ITEM_GEPJ_RETTET_FRA_ID = "gepjRettetFraId";

		public const string ITEM_GEPJ_RETTET_TIL_ID = "gepjRettetTilId";

		public const string ITEM_DOKUMENTERET = "dokumenteret";

		public const string ITEM_DOKUMENTERET_AF = "dokumenteretAf";

		public const string ITEM_BESLUTTET = "besluttet";

		public const string ITEM_BESLUTTET_AF = "besluttetAf";

		public const string ITEM_EJER_ART = "ejerArt";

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

				// A new one-element array is built on every read, so a caller that changes the
				// returned array does not affect later reads.
				return new string[]{ XMLTAG_ENTITY};

			}

		}



		public override string UniqueKey 

		{ 

			get 

			{  

				// Example: KontekstID 42 gives the key "42". A null in the KontekstID slot makes
				// the int cast throw before any text is produced.
				return KontekstID.ToString(); 

			} 

			set 

			{ 

				// int.Parse throws on null, on text such as "4a" and on values outside the Int32
				// range, and in those cases KontekstID is not assigned.
				KontekstID = int.Parse(value);

			} 

		}

		#endregion



		#region properties

		#region KontekstID ///<summary>Get/set KontekstID<para />dk: sourceKontekstID</summary>

		/// <summary>Get/set KontekstID<para />dk: sourceKontekstId</summary>

		[DatabaseField("kontekstId")]

		public int KontekstID

		{

			get

			{

				// Unboxing needs a boxed int here. A stored null throws NullReferenceException,
				// and a boxed long or short throws InvalidCastException.
				return (int)Items[ITEM_KONTEKST_ID];

			}

			set 

			{

				Items[ITEM_KONTEKST_ID] = value;

			}

		}

		#endregion



		#region GEpjRettetFraID ///<summary>Get/set GEpjRettetFraID<para />dk: Reference til ændret G-EPJ-hændelse </summary>

		/// <summary>Get/set GEpjRettetFraID<para />dk: Reference til ændret G-EPJ-hændelse</summary>

		[DatabaseField("gepjRettetFraId")]

		public int? GEpjRettetFraID

		{

			get

			{

				// The nullable cast returns a stored null as null, unlike the int cast used for
				// KontekstID.
				return (int?)Items[ITEM_GEPJ_RETTET_FRA_ID];

			}

			set 

			{

				Items[ITEM_GEPJ_RETTET_FRA_ID] = value;

			}

		}

		#endregion



		#region GEpjRettetTilID ///<summary>Get/set GEpjRettetTilID<para />dk: Reference til rettet G-EPJ-hændelse</summary>

		/// <summary>Get/set GEpjRettetTilID<para />dk: Reference til rettet G-EPJ-hændelse</summary>

		[DatabaseField("gepjRettetTilId")]

		public int? GEpjRettetTilID

		{

			get

			{

				return (int?)Items[ITEM_GEPJ_RETTET_TIL_ID];

			}

			set 

			{

				Items[ITEM_GEPJ_RETTET_TIL_ID] = value;

			}

		}

		#endregion



		#region Dokumenteret ///<summary>Get/set Dokumenteret<para />dk: Dokumenteret</summary>

		/// <summary>Get/set Dokumenteret<para />dk: Dokumenteret</summary>

		[DatabaseField("dokumenteret")]

		public string Dokumenteret

		{

			get

			{

				// The string cast passes null through but throws InvalidCastException if the
				// stored value is not a string. The same holds for the other text properties
				// below.
				return (string)Items[ITEM_DOKUMENTERET];

			}

			set 

			{

				Items[ITEM_DOKUMENTERET] = value;

			}

		}

		#endregion



		#region DokumenteretAf ///<summary>Get/set DokumenteretAf<para />dk: Dokumenteret af</summary>

		/// <summary>Get/set DokumenteretAf<para />dk: Dokumenteret af</summary>

		[DatabaseField("dokumenteretAf")]

		public string DokumenteretAf

		{

			get

			{

				return (string)Items[ITEM_DOKUMENTERET_AF];

			}

			set 

			{

				Items[ITEM_DOKUMENTERET_AF] = value;

			}

		}

		#endregion



		#region Besluttet ///<summary>Get/set Besluttet<para />dk: Besluttet</summary>

		/// <summary>Get/set Besluttet<para />dk: Besluttet</summary>

		[DatabaseField("besluttet")]

		public string Besluttet

		{

			get

			{

				return (string)Items[ITEM_BESLUTTET];

			}

			set 

			{

				Items[ITEM_BESLUTTET] = value;

			}

		}

		#endregion



		#region BesluttetAf ///<summary>Get/set BesluttetAf<para />dk: Besluttet af</summary>

		/// <summary>Get/set BesluttetAf<para />dk: Besluttet af</summary>

		[DatabaseField("besluttetAf")]

		public string BesluttetAf

		{

			get

			{

				return (string)Items[ITEM_BESLUTTET_AF];

			}

			set 

			{

				Items[ITEM_BESLUTTET_AF] = value;

			}

		}

		#endregion



		#region EjerArt ///<summary>Get/set EjerArt<para />dk: Hændelsen indgår i dokumentationsejerens journal</summary>

		/// <summary>Get/set EjerArt<para />dk: Hændelsen indgår i dokumentationsejerens journal</summary>

		[DatabaseField("ejerArt")]

		public string EjerArt

		{

			get

			{

				return (string)Items[ITEM_EJER_ART];

			}

			set 

			{

				Items[ITEM_EJER_ART] = value;

			}

		}

		#endregion

		#endregion

	}

}
