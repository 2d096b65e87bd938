/*
 * Holds one forloeb record with an integer ID and a string patientId in the base Items table.
 * UniqueKey stores its text as is, so the ID entry may hold either a boxed int or a string,
 * depending on which setter ran last.
 */
using PrireRel.Data;
namespace PrireRel.CybeTor.Journal.Transfer.DL
{
	namespace DataObjects
	{
		public class ForloebDataObject : DataObject
		{
			#region ENTITIES

            public const string XMLTAG_ENTITY = "forloeb";

			#endregion

			#region ITEMS

            public const string ITEM_FORLOEB_ID = "forloebId";
			public const string ITEM_PATIENT_ID = "patientId";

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

			public override string UniqueKey
			{
                // Reading UniqueKey throws NullReferenceException while no ID is stored, because
                // ToString is called on null.
                get { return ((System.Collections.Hashtable)Items)[ITEM_FORLOEB_ID].ToString(); }
                set { ((System.Collections.Hashtable)Items)[ITEM_FORLOEB_ID] = value; }
			}

			[DatabaseField("forloebId")]
			public int ForloebID
			{
                // The stored value may be a boxed int or a numeric string set through UniqueKey.
                get { return System.Convert.ToInt32(((System.Collections.Hashtable)Items)[ITEM_FORLOEB_ID]); }
                set { ((System.Collections.Hashtable)Items)[ITEM_FORLOEB_ID] = value; }
			}

			[DatabaseField("patientId")]
			public string PatientID
			{
				// PatientID is a string, so it reads as null when unset.
				get { return (string) ((System.Collections.Hashtable)Items)[ITEM_PATIENT_ID]; }
				set { ((System.Collections.Hashtable)Items)[ITEM_PATIENT_ID] = value; }
			}

			#endregion

		}
	}
}
