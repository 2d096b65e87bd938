/*
 * Carries one tilstandSpec record as a DataObject, with each value in the inherited Items
 * collection under an ITEM_ constant that matches its DatabaseField column. TilstandSpecID is the
 * key that UniqueKey converts to and from text. Unlike the other data objects here, KeyTags
 * reports the id item name rather than the entity tag, while EntityTag still returns the entity
 * tag. Besides the id, only Lokalisation is numeric, and the remaining fields are strings.
 */
using PrireRel.Data;
using PrireRel.Interfaces;


namespace PrireRel.CybeTor.Journal.DL.Transfer.DataObjects
{
	public class TilstandSpecDataObject : DataObject
	{
		public const string XMLTAG_ENTITY = "tilstandSpec";
		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}
		/// <summary>
		/// The array is built anew on each read, so changing a returned array does not affect later
		/// reads.
		/// </summary>
		public override string[] KeyTags
		{
			get
			{
				return new string[] { ITEM_TILSTAND_SPEC_ID };
			}
		}

		/// <summary>
		/// Example: TilstandSpecID 3 reads as "3", and setting "3" stores the int 3, while text
		/// such as "3a" makes int.Parse throw FormatException.
		/// </summary>
		public override string UniqueKey
		{
			get
			{
				return TilstandSpecID.ToString();
			}
			set
			{
				TilstandSpecID = int.Parse(value);
			}
		}

		#region Properties


		public const string ITEM_TILSTAND_SPEC_ID = "tilstandSpecId";
        /// <summary>
        /// The getter unboxes to int, so a null entry or any other boxed type makes it throw,
        /// whereas the nullable Lokalisation returns null instead.
        /// </summary>
        [DatabaseField("tilstandSpecId")]
        public int TilstandSpecID
        {
			get
			{
				return (int)Items[ITEM_TILSTAND_SPEC_ID];
			}
			set
			{
				Items[ITEM_TILSTAND_SPEC_ID] = value;
			}
		}


		public const string ITEM_BENAEVNELSE = "benaevnelse";
        [DatabaseField("benaevnelse")]
        public string Benaevnelse
        {
			get
			{
				return (string)Items[ITEM_BENAEVNELSE];
			}
			set
			{
				Items[ITEM_BENAEVNELSE] = value;
			}
		}


		public const string ITEM_LOKALISATION = "lokalisation";
        [DatabaseField("lokalisation")]
        public int? Lokalisation
        {
			get
			{
				return (int?)Items[ITEM_LOKALISATION];
			}
			set
			{
				Items[ITEM_LOKALISATION] = value;
			}
		}


		public const string ITEM_MORFOLOGI = "morfologi";
        [DatabaseField("morfologi")]
        public string Morfologi
        {
			get
			{
				return (string)Items[ITEM_MORFOLOGI];
			}
			set
			{
				Items[ITEM_MORFOLOGI] = value;
			}
		}


		public const string ITEM_UDLOESENDE_AGENS = "udloesendeAgens";
        [DatabaseField("udloesendeAgens")]
        public string UdloesendeAgens
        {
			get
			{
				return (string)Items[ITEM_UDLOESENDE_AGENS];
			}
			set
			{
				Items[ITEM_UDLOESENDE_AGENS] = value;
			}
		}


		public const string ITEM_PATOLOGISK_PROCES = "patologiskProces";
        [DatabaseField("patologiskProces")]
        public string PatologiskProces
        {
			get
			{
				return (string)Items[ITEM_PATOLOGISK_PROCES];
			}
			set
			{
				Items[ITEM_PATOLOGISK_PROCES] = value;
			}
		}


		/// <summary>
		/// Stadium, Svaerhedsgrad, Aktualitet and the other text fields cast with (string), so null
		/// reads as null and a non-string entry throws InvalidCastException.
		/// </summary>
		public const string ITEM_STADIUM = "stadium";
        [DatabaseField("stadium")]
        public string Stadium
        {
			get
			{
				return (string)Items[ITEM_STADIUM];
			}
			set
			{
				Items[ITEM_STADIUM] = value;
			}
		}


		public const string ITEM_SVAERHEDSGRAD = "svaerhedsgrad";
        [DatabaseField("svaerhedsgrad")]
        public string Svaerhedsgrad
        {
			get
			{
				return (string)Items[ITEM_SVAERHEDSGRAD];
			}
			set
			{
				Items[ITEM_SVAERHEDSGRAD] = value;
			}
		}


		public const string ITEM_AKTUALITET = "aktualitet";
        [DatabaseField("aktualitet")]
        public string Aktualitet
        {
			get
			{
				return (string)Items[ITEM_AKTUALITET];
			}
			set
			{
				Items[ITEM_AKTUALITET] = value;
			}
		}


		public const string ITEM_SYGDOMSUDVIKLING = "sygdomsudvikling";
        [DatabaseField("sygdomsudvikling")]
        public string Sygdomsudvikling
        {
			get
			{
				return (string)Items[ITEM_SYGDOMSUDVIKLING];
			}
			set
			{
				Items[ITEM_SYGDOMSUDVIKLING] = value;
			}
		}


		#endregion

	}
}
