/*
 * Wraps one aktivitetSpec record as a DataObject whose values all live in the base class's Items
 * table, cast to a Hashtable and keyed by the ITEM_ constants. Each typed property reads or writes
 * one key, and UniqueKey round-trips the integer ID through its decimal string form.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
	namespace DataObjects
	{
		/// <summary>
		/// Detaljerede aktivtetsinforamtioner inden znomedværdier.
		/// </summary>
		public class AktivitetSpecDataObject : DataObject
		{
		    #region ENTITIES

			public const string XMLTAG_ENTITY = "aktivitetSpec";

			#endregion

		    #region ITEMS

			public const string ITEM_AKTIVITETS_SPEC_ID = "aktivitetsSpecId";
			public const string ITEM_BENAEVNELSE = "benaevnelse";
			public const string ITEM_LOKALISATION = "lokalisation";
			public const string ITEM_MORFOLOGI = "morfologi";
			public const string ITEM_OBSERVATIONSEMNE = "observationsemne";
			public const string ITEM_PROEVEMATERIALE = "proevemateriale";

			#endregion

		    #region METHODS

			public override string EntityTag()
			{
				return XMLTAG_ENTITY;
			}

			#endregion

		    #region PROPERTIES

			/// <summary>
			/// KeyTags builds a new one-element array on every read, so a caller that changes the
			/// array does not affect other reads or other instances.
			/// </summary>
			public override string[] KeyTags
			{
				get { return new string[] {XMLTAG_ENTITY}; }
			}

			/// <summary>
			/// UniqueKey is the ID as text: setting "42" stores the int 42, and reading gives "42"
			/// back. int.Parse throws on null, non-numeric or out-of-range text.
			/// </summary>
			public override string UniqueKey
			{
				get { return AktivitetsSpecID.ToString(); }
				set { AktivitetsSpecID = int.Parse(value); }
			}

			[DatabaseField("aktivitetsSpecId")]
			public int AktivitetsSpecID
			{
				// Unboxing with (int) throws NullReferenceException if the ID was never set,
				// because the missing key yields null.
				get { return (int) ((System.Collections.Hashtable) Items)[ITEM_AKTIVITETS_SPEC_ID]; }
				set { ((System.Collections.Hashtable) Items)[ITEM_AKTIVITETS_SPEC_ID] = value; }
			}

			[DatabaseField("benaevnelse")]
			public string Benaevnelse
			{
				get { return (string) ((System.Collections.Hashtable) Items)[ITEM_BENAEVNELSE]; }
				set { ((System.Collections.Hashtable) Items)[ITEM_BENAEVNELSE] = value; }
			}

			[DatabaseField("lokalisation")]
			public int? Lokalisation
			{
				// Lokalisation is nullable, so a missing key reads as null rather than throwing; a
				// boxed value of any type other than int fails the cast.
				get { return (int?) ((System.Collections.Hashtable) Items)[ITEM_LOKALISATION]; }
				set { ((System.Collections.Hashtable) Items)[ITEM_LOKALISATION] = value; }
			}

			[DatabaseField("morfologi")]
			public string Morfologi
			{
				get { return (string) ((System.Collections.Hashtable) Items)[ITEM_MORFOLOGI]; }
				set { ((System.Collections.Hashtable) Items)[ITEM_MORFOLOGI] = value; }
			}

			[DatabaseField("observationsemne")]
			public string Observationsemne
			{
				get { return (string) ((System.Collections.Hashtable) Items)[ITEM_OBSERVATIONSEMNE]; }
				set { ((System.Collections.Hashtable) Items)[ITEM_OBSERVATIONSEMNE] = value; }
			}

			[DatabaseField("proevemateriale")]
			public string Proevemateriale
			{
				get { return (string) ((System.Collections.Hashtable) Items)[ITEM_PROEVEMATERIALE]; }
				set { ((System.Collections.Hashtable) Items)[ITEM_PROEVEMATERIALE] = value; }
			}

			#endregion
		}
	}
}
