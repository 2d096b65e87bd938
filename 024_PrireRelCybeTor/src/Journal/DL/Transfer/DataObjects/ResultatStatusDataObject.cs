/*
 * Carries one resultatStatus record as a DataObject, keeping each value in the inherited Items
 * collection under an ITEM_ constant whose text matches its DatabaseField column name. KontekstID
 * is the key: UniqueKey writes it as text and parses text back into it, and KeyTags and EntityTag
 * both report the entity tag. Most fields are strings, while GEpjID and Afloeser are nullable
 * ints.
 */
using PrireRel.Data;
using PrireRel.Interfaces;


namespace PrireRel.CybeTor.Journal.DL.Transfer.DataObjects
{
	public class ResultatStatusDataObject : DataObject
	{
		public const string XMLTAG_ENTITY = "resultatStatus";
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
		/// Round trip example: KontekstID 7 reads as "7", and setting "7" stores the int 7;
		/// non-numeric text makes int.Parse throw FormatException.
		/// </summary>
		public override string UniqueKey
		{
			get
			{
				return KontekstID.ToString();
			}
			set
			{
				KontekstID = int.Parse(value);
			}
		}

		#region Properties


		public const string ITEM_KONTEKST_ID = "kontekstID";
        /// <summary>
        /// The getter unboxes to int, so an entry holding null or any type other than a boxed int
        /// makes it throw.
        /// </summary>
        [DatabaseField("kontekstID")]
        public int KontekstID
        {
			get
			{
				return (int)Items[ITEM_KONTEKST_ID];
			}
			set
			{
				Items[ITEM_KONTEKST_ID] = value;
			}
		}


		public const string ITEM_ENHED = "enhed";
        /// <summary>
        /// String properties cast with (string), so a null entry reads as null, while a non-string
        /// value throws InvalidCastException.
        /// </summary>
        [DatabaseField("enhed")]
        public string Enhed
        {
			get
			{
				return (string)Items[ITEM_ENHED];
			}
			set
			{
				Items[ITEM_ENHED] = value;
			}
		}


		public const string ITEM_ROLLE = "rolle";
        [DatabaseField("rolle")]
        public string Rolle
        {
			get
			{
				return (string)Items[ITEM_ROLLE];
			}
			set
			{
				Items[ITEM_ROLLE] = value;
			}
		}


		public const string ITEM_ART = "art";
        [DatabaseField("art")]
        public string Art
        {
			get
			{
				return (string)Items[ITEM_ART];
			}
			set
			{
				Items[ITEM_ART] = value;
			}
		}


		public const string ITEM_AARSAG = "aarsag";
        [DatabaseField("aarsag")]
        public string Aarsag
        {
			get
			{
				return (string)Items[ITEM_AARSAG];
			}
			set
			{
				Items[ITEM_AARSAG] = value;
			}
		}


		public const string ITEM_GEPJ_ID = "gEpjID";
        /// <summary>
        /// The nullable getter returns null for a null entry, so unlike KontekstID this field may
        /// be left empty.
        /// </summary>
        [DatabaseField("gEpjID")]
        public int? GEpjID
        {
			get
			{
				return (int?)Items[ITEM_GEPJ_ID];
			}
			set
			{
				Items[ITEM_GEPJ_ID] = value;
			}
		}


		public const string ITEM_AFLOESER = "afloeser";
        [DatabaseField("afloeser")]
        public int? Afloeser
        {
			get
			{
				return (int?)Items[ITEM_AFLOESER];
			}
			set
			{
				Items[ITEM_AFLOESER] = value;
			}
		}


		/// <summary>
		/// Each pair, such as Dokumenteret and DokumenteretAf, is two independent entries, and
		/// setting one leaves the other as it was.
		/// </summary>
		public const string ITEM_DOKUMENTERET = "dokumenteret";
        [DatabaseField("dokumenteret")]
        public string Dokumenteret
        {
			get
			{
				return (string)Items[ITEM_DOKUMENTERET];
			}
			set
			{
				Items[ITEM_DOKUMENTERET] = value;
			}
		}


		public const string ITEM_DOKUMENTERET_AF = "dokumenteretAf";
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


		public const string ITEM_BESLUTTET = "besluttet";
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


		public const string ITEM_BESLUTTET_AF = "besluttetAf";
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


		public const string ITEM_EJER_ART = "ejerArt";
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

	}
}
