/*
 * Carries one rInfoElement record as a DataObject whose values live in the inherited Items
 * collection, each under an ITEM_ constant that also names its database column through
 * DatabaseField. UniqueKey turns GEpjInfoID into text and back, and KeyTags and EntityTag both
 * report the entity tag.
 */
using PrireRel.Data;
using PrireRel.Interfaces;


namespace PrireRel.CybeTor.Journal.DL.Transfer.DataObjects
{
	public class RInfoElementDataObject : DataObject
	{
		public const string XMLTAG_ENTITY = "rInfoElement";
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}
		public override string[] KeyTags
		{
			get
			{
				return new string[] { XMLTAG_ENTITY };
			}
		}

		/// <summary>
		/// The setter uses int.Parse, so "42" stores GEpjInfoID 42, while non-numeric text throws
		/// FormatException.
		/// </summary>
		public override string UniqueKey
		{
			get
			{
				return GEpjInfoID.ToString();
			}
			set
			{
				GEpjInfoID = int.Parse(value);
			}
		}

		#region Properties


		/// <summary>
		/// The attribute repeats the column name as a literal, so renaming the constant alone
		/// leaves the column mapping unchanged.
		/// </summary>
		public const string ITEM_GEPJ_INFO_ID = "gEpjInfoId";
        /// <summary>
        /// The getter unboxes to int, so the entry must hold a boxed int; a null or another numeric
        /// type such as a long fails the cast.
        /// </summary>
        [DatabaseField("gEpjInfoId")]
        public int GEpjInfoID
        {
			get
			{
				return (int)Items[ITEM_GEPJ_INFO_ID];
			}
			set
			{
				Items[ITEM_GEPJ_INFO_ID] = value;
			}
		}


		public const string ITEM_MENING = "mening";
        [DatabaseField("mening")]
        public string Mening
        {
			get
			{
				return (string)Items[ITEM_MENING];
			}
			set
			{
				Items[ITEM_MENING] = value;
			}
		}


		public const string ITEM_INTERVENTIONSRESULTAT_ID = "interventionsresultatId";
        /// <summary>
        /// Nullable int properties return null when the stored entry is null, but a non-null value
        /// must still be a boxed int.
        /// </summary>
        [DatabaseField("interventionsresultatId")]
        public int? InterventionsresultatID
        {
			get
			{
				return (int?)Items[ITEM_INTERVENTIONSRESULTAT_ID];
			}
			set
			{
				Items[ITEM_INTERVENTIONSRESULTAT_ID] = value;
			}
		}


		public const string ITEM_VAERDI = "vaerdi";
        [DatabaseField("vaerdi")]
        public string Vaerdi
        {
			get
			{
				return (string)Items[ITEM_VAERDI];
			}
			set
			{
				Items[ITEM_VAERDI] = value;
			}
		}


		public const string ITEM_NULL_TYPE = "nullType";
        [DatabaseField("nullType")]
        public string NullType
        {
			get
			{
				return (string)Items[ITEM_NULL_TYPE];
			}
			set
			{
				Items[ITEM_NULL_TYPE] = value;
			}
		}


		public const string ITEM_ER_CONTAINER = "erContainer";
        [DatabaseField("erContainer")]
        public int? ErContainer
        {
			get
			{
				return (int?)Items[ITEM_ER_CONTAINER];
			}
			set
			{
				Items[ITEM_ER_CONTAINER] = value;
			}
		}


		public const string ITEM_RESULTAT_INFO_ID = "resultatInfoId";
        [DatabaseField("resultatInfoId")]
        public int? ResultatInfoID
        {
			get
			{
				return (int?)Items[ITEM_RESULTAT_INFO_ID];
			}
			set
			{
				Items[ITEM_RESULTAT_INFO_ID] = value;
			}
		}


		/// <summary>
		/// ErStorVaerdi and StorVaerdi are separate entries, and nothing here changes one when the
		/// other is set.
		/// </summary>
		public const string ITEM_ER_STOR_VAERDI = "erStorVaerdi";
        [DatabaseField("erStorVaerdi")]
        public int? ErStorVaerdi
        {
			get
			{
				return (int?)Items[ITEM_ER_STOR_VAERDI];
			}
			set
			{
				Items[ITEM_ER_STOR_VAERDI] = value;
			}
		}


		public const string ITEM_STOR_VAERDI = "storVaerdi";
        [DatabaseField("storVaerdi")]
        public string StorVaerdi
        {
			get
			{
				return (string)Items[ITEM_STOR_VAERDI];
			}
			set
			{
				Items[ITEM_STOR_VAERDI] = value;
			}
		}


		#endregion

	}
}
