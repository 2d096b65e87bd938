using System;





namespace PrireRel.CybeTor.Journal.Transfer.DL.DataObjects

{
	/// <summary>Data class data object for interventionsresultat.</summary>

	[Serializable]

	public class InterventionsresultatDataObject : PrireRel.Data.DataObject

	{

		#region constants

		/// <summary>
		/// The result is keyed by its own id; the intervention and parent references are not part
		/// of the key.
		/// </summary>
		public const string XMLTAG_ENTITY = "interventionsresultat";



		public const string ITEM_INTERVENTIONSRESULTAT_ID = "interventionsresultatId";

		public const string ITEM_RES_TYPE = "resType";

		public const string ITEM_MIDLERTIDIG = "midlertidig";

		public const string ITEM_INTERVENTION_ID = "interventionId";

		public const string ITEM_UDGOER_DEL_RESULTAT_AF = "udgoerDelResultatAf";

		public const string ITEM_TOP_LEVEL_RESULTAT_ID = "topLevelResultatId";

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



		/// <summary>
		/// The key is InterventionsresultatID as text, so "15" gives id 15; invalid text makes
		/// int.Parse throw.
		/// </summary>
		public override string UniqueKey 

		{ 

			get 

			{  

				return InterventionsresultatID.ToString(); 

			} 

			set 

			{ 

				InterventionsresultatID = int.Parse(value);

			} 

		}

		#endregion



		#region properties

		#region InterventionsresultatID ///<summary>Get/set InterventionsresultatID<para />dk: NaturligID</summary>

		/// <summary>Get/set InterventionsresultatID<para />dk: NaturligID</summary>

		[DatabaseField("interventionsresultatId")]

		public int InterventionsresultatID

		{

			get

			{

				// The unboxing cast requires the id to be set, or it throws.
				return (int)Items[ITEM_INTERVENTIONSRESULTAT_ID];

			}

			set 

			{

				Items[ITEM_INTERVENTIONSRESULTAT_ID] = value;

			}

		}

		#endregion



		#region ResType ///<summary>Get/set ResType<para />dk: ResType</summary>

		/// <summary>Get/set ResType<para />dk: ResType</summary>

		[DatabaseField("resType")]

		public string ResType

		{

			get

			{

				return (string)Items[ITEM_RES_TYPE];

			}

			set 

			{

				Items[ITEM_RES_TYPE] = value;

			}

		}

		#endregion



		#region Midlertidig ///<summary>Get/set Midlertidig<para />dk: Midlertidig</summary>

		/// <summary>Get/set Midlertidig<para />dk: Midlertidig</summary>

		[DatabaseField("midlertidig")]

		public int? Midlertidig

		{

			get

			{

				// Midlertidig is a nullable int, not a bool; null means unset.
				return (int?)Items[ITEM_MIDLERTIDIG];

			}

			set 

			{

				Items[ITEM_MIDLERTIDIG] = value;

			}

		}

		#endregion



		#region InterventionID ///<summary>Get/set InterventionID<para />dk: Reference til intervention, der kan siges at have resulteret i denne kendsgerning. Hvis ingen angives, er det udtryk for at tilstanden er kommet uden for kendt kontakt til sundhedsvæsenet. Interventionsresultater må godt indberettes uden at både interventionsId og underInterventionResultat skal angives.</summary>

		/// <summary>Get/set InterventionID<para />dk: Reference til intervention, der kan siges at have resulteret i denne kendsgerning. Hvis ingen angives, er det udtryk for at tilstanden er kommet uden for kendt kontakt til sundhedsvæsenet. Interventionsresultater må godt indberettes uden at både interventionsId og underInterventionResultat skal angives.</summary>

		[DatabaseField("interventionId")]

		public int? InterventionID

		{

			get

			{

				// Null is allowed by design: per the doc, a result without an intervention arose
				// outside known contact with the health service.
				return (int?)Items[ITEM_INTERVENTION_ID];

			}

			set 

			{

				Items[ITEM_INTERVENTION_ID] = value;

			}

		}

		#endregion



		#region UdgoerDelResultatAf ///<summary>Get/set UdgoerDelResultatAf<para />dk: Reference til overordnet resultatet</summary>

		/// <summary>Get/set UdgoerDelResultatAf<para />dk: Reference til overordnet resultatet</summary>

		[DatabaseField("udgoerDelResultatAf")]

		public int? UdgoerDelResultatAf

		{

			get

			{

				// The parent and top-level references are separate nullable ints, and this class
				// does not check that they agree.
				return (int?)Items[ITEM_UDGOER_DEL_RESULTAT_AF];

			}

			set 

			{

				Items[ITEM_UDGOER_DEL_RESULTAT_AF] = value;

			}

		}

		#endregion



		#region TopLevelResultatID ///<summary>Get/set TopLevelResultatID<para />dk: Reference til resultat øverst i hierarkiet</summary>

		/// <summary>Get/set TopLevelResultatID<para />dk: Reference til resultat øverst i hierarkiet</summary>

		[DatabaseField("topLevelResultatId")]

		public int? TopLevelResultatID

		{

			get

			{

				return (int?)Items[ITEM_TOP_LEVEL_RESULTAT_ID];

			}

			set 

			{

				Items[ITEM_TOP_LEVEL_RESULTAT_ID] = value;

			}

		}

		#endregion

		#endregion

	}

}
