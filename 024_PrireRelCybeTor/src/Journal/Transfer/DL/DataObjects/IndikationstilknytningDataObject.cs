/*
 * Holds one indikationstilknytning record, a pair of integer references, in the base class's Items
 * store under the ITEM_ keys. UniqueKey uses only DiagnoseID, so records that share a DiagnoseID
 * but differ in InterventionID give the same key text. Both properties are non-nullable ints, so
 * each read needs a boxed int under its key.
 */
using System;





namespace PrireRel.CybeTor.Journal.Transfer.DL.DataObjects

{
	/// <summary>Data class data object for indikationstilknytning.</summary>

	[Serializable]

	public class IndikationstilknytningDataObject : PrireRel.Data.DataObject

	{

		#region constants

		public const string XMLTAG_ENTITY = "indikationstilknytning";



		public const string ITEM_DIAGNOSE_ID = "diagnoseId";

		public const string ITEM_INTERVENTION_ID = "interventionId";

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

				// Example: DiagnoseID 7 with InterventionID 3 and DiagnoseID 7 with InterventionID
				// 9 both give "7".
				return DiagnoseID.ToString(); 

			} 

			set 

			{ 

				// Parsing "7" sets only DiagnoseID; InterventionID keeps whatever it held before.
				DiagnoseID = int.Parse(value);

			} 

		}

		#endregion



		#region properties

		#region DiagnoseID ///<summary>Get/set DiagnoseID<para />dk: Reference til indikationen</summary>

		/// <summary>Get/set DiagnoseID<para />dk: Reference til indikationen</summary>

		[DatabaseField("diagnoseId")]

		public int DiagnoseID

		{

			get

			{

				// A null or non-int value under diagnoseId makes this unboxing cast throw.
				return (int)Items[ITEM_DIAGNOSE_ID];

			}

			set 

			{

				Items[ITEM_DIAGNOSE_ID] = value;

			}

		}

		#endregion



		#region InterventionID ///<summary>Get/set InterventionID<para />dk: Reference til intervention,hvis konstaterede/forventede effekt relaterer sig til indikationen</summary>

		/// <summary>Get/set InterventionID<para />dk: Reference til intervention,hvis konstaterede/forventede effekt relaterer sig til indikationen</summary>

		[DatabaseField("interventionId")]

		public int InterventionID

		{

			get

			{

				return (int)Items[ITEM_INTERVENTION_ID];

			}

			set 

			{

				Items[ITEM_INTERVENTION_ID] = value;

			}

		}

		#endregion

		#endregion

	}

}
