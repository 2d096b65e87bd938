using System;





namespace PrireRel.CybeTor.Journal.Transfer.DL.DataObjects

{
	/// <summary>Data class data object for iDeling.</summary>

	[Serializable]

	public class IDelingDataObject : PrireRel.Data.DataObject

	{

		#region constants

		/// <summary>
		/// This entity has a single key tag, and its unique key is the intervention id, not an id
		/// of its own.
		/// </summary>
		public const string XMLTAG_ENTITY = "iDeling";



		public const string ITEM_INTERVENTION_ID = "interventionId";

		public const string ITEM_DEL_AF_INTERVENTION_ID = "delAfInterventionId";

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
		/// The key is InterventionID as text, so two sharing records for the same intervention get
		/// the same key. Parsing a non-numeric key throws.
		/// </summary>
		public override string UniqueKey 

		{ 

			get 

			{  

				return InterventionID.ToString(); 

			} 

			set 

			{ 

				InterventionID = int.Parse(value);

			} 

		}

		#endregion



		#region properties

		#region InterventionID ///<summary>Get/set InterventionID<para />dk: Reference til startinterventionen (p.g.a. vedhæftede hændelser MÅ ALLE hændelser have et interventionsID)</summary>

		/// <summary>Get/set InterventionID<para />dk: Reference til startinterventionen (p.g.a. vedhæftede hændelser MÅ ALLE hændelser have et interventionsID)</summary>

		[DatabaseField("interventionId")]

		public int InterventionID

		{

			get

			{

				// Reading throws if the id has not been set, because null cannot be unboxed to
				// int.
				return (int)Items[ITEM_INTERVENTION_ID];

			}

			set 

			{

				Items[ITEM_INTERVENTION_ID] = value;

			}

		}

		#endregion



		#region DelAfInterventionID ///<summary>Get/set DelAfInterventionID<para />dk: Refererer til intervention, der har delt denne intervention (typisk subintervention til delt intervention) </summary>

		/// <summary>Get/set DelAfInterventionID<para />dk: Refererer til intervention, der har delt denne intervention (typisk subintervention til delt intervention)</summary>

		[DatabaseField("delAfInterventionId")]

		public int? DelAfInterventionID

		{

			get

			{

				// A null entry reads as null; only an intervention that was shared by another
				// carries this reference.
				return (int?)Items[ITEM_DEL_AF_INTERVENTION_ID];

			}

			set 

			{

				Items[ITEM_DEL_AF_INTERVENTION_ID] = value;

			}

		}

		#endregion

		#endregion

	}

}
