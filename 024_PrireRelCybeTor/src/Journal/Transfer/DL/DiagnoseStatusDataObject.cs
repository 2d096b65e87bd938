/*
 * Holds one diagnoseStatus record as a set of values in the base Items table, mixing an integer
 * key, nullable integers and plain strings. The record has no ID of its own: KontekstID serves as
 * both its typed key and its UniqueKey, so two statuses with the same kontekstId share a key. The
 * dokumenteret and besluttet values and their Af counterparts are kept as raw strings, with no
 * parsing or checks in this class.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Journal.Transfer.DL
{
	using System.Collections;
	using static PrireRel.Data.Statics;

	namespace DataObjects
	{
        /// <summary>
		/// Diagnoses the patient relative to a existing journal context.
		/// </summary>
		public class DiagnoseStatusDataObject : DataObject
		{
			#region ENTITIES

			public const string XMLTAG_ENTITY = "diagnoseStatus";

			#endregion

			#region ITEMS

            /// <summary>
            /// Each key matches the DatabaseField name on its property.
            /// </summary>
            public const string ITEM_KONTEKST_ID = "kontekstId";
            public const string ITEM_ART = "art";
            public const string ITEM_AARSAG = "aarsag";
            public const string ITEM_GEPJ_ID = "gepjId";
            public const string ITEM_AFLOESER = "afloeser";
            public const string ITEM_DOKUMENTERET = "dokumenteret";
            public const string ITEM_DOKUMENTERET_AF = "dokumenteretAf";
            public const string ITEM_BESLUTTET = "besluttet";
            public const string ITEM_BESLUTTET_AF = "besluttetAf";
            public const string ITEM_EJER_ART = "ejerArt";
            public const string ITEM_PRIORITET = "prioritet";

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
			/// UniqueKey round-trips KontekstID: "3" becomes 3 and reads back as "3"; text that is
			/// not a valid int throws from int.Parse.
			/// </summary>
			public override string UniqueKey
			{
                get { return KontekstID.ToString(); }
                set { KontekstID = int.Parse(value); }
			}

			[DatabaseField("kontekstId")]
			public int KontekstID
			{
                // An unset KontekstID throws NullReferenceException on read, and so does reading
                // UniqueKey.
                get { return (int)((Hashtable)Items)[ITEM_KONTEKST_ID]; }
                set { ((Hashtable)Items)[ITEM_KONTEKST_ID] = value; }
			}
            
            [DatabaseField("art")]
            public string Art
            {
                // Art is a string here, whereas DiagnoseDataObject stores art as int?, so the two
                // values are not interchangeable.
                get { return (string)((Hashtable)Items)[ITEM_ART]; }
                set { ((Hashtable)Items)[ITEM_ART] = value; }
            }
            
            [DatabaseField("aarsag")]
            public string Aarsag
            {
                get { return (string)((Hashtable)Items)[ITEM_AARSAG]; }
                set { ((Hashtable)Items)[ITEM_AARSAG] = value; }
            }
                
            [DatabaseField("gepjId")]
            public int? GEpjID
            {
                // The nullable reads (GEpjID, Afloeser, Prioritet) return null when the key is
                // absent; a boxed value of a type other than int throws InvalidCastException.
                get { return (int?)((Hashtable)Items)[ITEM_GEPJ_ID]; }
                set { ((Hashtable)Items)[ITEM_GEPJ_ID] = value; }
            }
                
            [DatabaseField("afloeser")]
            public int? Afloeser
            {
                // Afloeser holds only an int; this class does not tie it to any other record.
                get { return (int?)((Hashtable)Items)[ITEM_AFLOESER]; }
                set { ((Hashtable)Items)[ITEM_AFLOESER] = value; }
            }
             
            [DatabaseField("dokumenteret")]
            public string Dokumenteret
            {
                // The string fields return null when unset, and no format is enforced on the
                // stored text.
                get { return (string)((Hashtable)Items)[ITEM_DOKUMENTERET]; }
                set { ((Hashtable)Items)[ITEM_DOKUMENTERET] = value; }
            }
            
            [DatabaseField("dokumenteretAf")]
            public string DokumenteretAf
            {
                get { return (string)((Hashtable)Items)[ITEM_DOKUMENTERET_AF]; }
                set { ((Hashtable)Items)[ITEM_DOKUMENTERET_AF] = value; }
            }
            
            [DatabaseField("besluttet")]
            public string Besluttet
            {
                get { return (string)((Hashtable)Items)[ITEM_BESLUTTET]; }
                set { ((Hashtable)Items)[ITEM_BESLUTTET] = value; }
            }
            
            [DatabaseField("besluttetAf")]
            public string BesluttetAf
            {
                get { return (string)((Hashtable)Items)[ITEM_BESLUTTET_AF]; }
                set { ((Hashtable)Items)[ITEM_BESLUTTET_AF] = value; }
            }
            
            [DatabaseField("ejerArt")]
            public string EjerArt
            {
                get { return (string)((Hashtable)Items)[ITEM_EJER_ART]; }
                set { ((Hashtable)Items)[ITEM_EJER_ART] = value; }
            }
                
            [DatabaseField("prioritet")]
            public int? Prioritet
            {
                get { return (int?)((Hashtable)Items)[ITEM_PRIORITET]; }
                set { ((Hashtable)Items)[ITEM_PRIORITET] = value; }
            }

			#endregion
		}
	}
}
