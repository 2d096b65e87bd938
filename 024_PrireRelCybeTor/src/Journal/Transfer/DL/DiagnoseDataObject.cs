/*
 * Represents one diagnose record whose ID, art and udgoererDelDiagnoseAf values are kept in the
 * base Items table. UniqueKey exposes the integer ID as a string and parses it back.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
	using System.Collections;
	using static PrireRel.Data.Statics;

	namespace DataObjects
	{
		/// <summary>
		/// Diagnoses created for the patient.
		/// </summary>
		public class DiagnoseDataObject : DataObject
		{
			#region ENTITIES

			public const string XMLTAG_ENTITY = "diagnose";

			#endregion

			#region ITEMS

			public const string ITEM_DIAGNOSE_ID = "diagnoseId";
			public const string ITEM_ART = "art";
			public const string ITEM_UDGOERER_DEL_DIAGNOSE_AF = "udgoererDelDiagnoseAf";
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
			/// For example, setting "15" stores 15, and reading then returns "15".
			/// </summary>
			public override string UniqueKey
			{
				get { return DiagnoseID.ToString(); }
				set { DiagnoseID = int.Parse(value); }
			}

			[DatabaseField("diagnoseId")]
			public int DiagnoseID
			{
				// A missing ID unboxes null into int and throws NullReferenceException, so set
				// DiagnoseID or UniqueKey before reading.
				get { return (int)((Hashtable)Items)[ITEM_DIAGNOSE_ID]; }
				set { ((Hashtable)Items)[ITEM_DIAGNOSE_ID] = value; }
			}

			[DatabaseField("art")]
			public int? Art
			{
                get { return (int?)((Hashtable)Items)[ITEM_ART]; }
                set { ((Hashtable)Items)[ITEM_ART] = value; }
			}

	        [DatabaseField("udgoererDelDiagnoseAf")]
            public int? UdgoererDelDiagnoseAf
	        {
                // Nullable, so an unset entry reads as null; the stored int is not checked against
                // any DiagnoseID.
                get { return (int?)((Hashtable)Items)[ITEM_UDGOERER_DEL_DIAGNOSE_AF]; }
                set { ((Hashtable)Items)[ITEM_UDGOERER_DEL_DIAGNOSE_AF] = value; }

	        }

			#endregion
		}
	}
}
