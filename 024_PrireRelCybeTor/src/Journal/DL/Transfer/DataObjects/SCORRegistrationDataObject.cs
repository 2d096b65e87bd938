/*
 * Carries one sCORRegistration record as an internal DataObject, visible only inside its assembly,
 * with each value kept in the inherited Items collection under an ITEM_ constant that matches its
 * DatabaseField column. RegID serves as the key through UniqueKey, and KeyTags and EntityTag both
 * report the entity tag.
 */
using PrireRel.Data;
using PrireRel.Interfaces;


namespace PrireRel.CybeTor.Journal.DL.Transfer.DataObjects
{
	internal class SCORRegistrationDataObject : DataObject
	{
		public const string XMLTAG_ENTITY = "sCORRegistration";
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
		/// Setting "15" stores RegID 15 through int.Parse, which throws for any text that is not an
		/// integer.
		/// </summary>
		public override string UniqueKey
		{
			get
			{
				return RegID.ToString();
			}
			set
			{
				RegID = int.Parse(value);
			}
		}

		#region Properties


		public const string ITEM_REG_ID = "regId";
        [DatabaseField("regId")]
        public int RegID
        {
			get
			{
				return (int)Items[ITEM_REG_ID];
			}
			set
			{
				Items[ITEM_REG_ID] = value;
			}
		}


		public const string ITEM_PATIENT_ID = "patientId";
        /// <summary>
        /// PatientID may hold null, which the nullable cast returns as is, while RegID must hold a
        /// boxed int or its getter throws.
        /// </summary>
        [DatabaseField("patientId")]
        public int? PatientID
        {
			get
			{
				return (int?)Items[ITEM_PATIENT_ID];
			}
			set
			{
				Items[ITEM_PATIENT_ID] = value;
			}
		}


		public const string ITEM_REG_DATO = "regDato";
        [DatabaseField("regDato")]
        public string RegDato
        {
			get
			{
				return (string)Items[ITEM_REG_DATO];
			}
			set
			{
				Items[ITEM_REG_DATO] = value;
			}
		}


		public const string ITEM_SCOR_TEXT = "scorText";
        [DatabaseField("scorText")]
        public string SCORText
        {
			get
			{
				return (string)Items[ITEM_SCOR_TEXT];
			}
			set
			{
				Items[ITEM_SCOR_TEXT] = value;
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


		public const string ITEM_INDSENDT = "indsendt";
        /// <summary>
        /// Indsendt reads as null when the entry is null; otherwise the entry must hold a boxed
        /// int.
        /// </summary>
        [DatabaseField("indsendt")]
        public int? Indsendt
        {
			get
			{
				return (int?)Items[ITEM_INDSENDT];
			}
			set
			{
				Items[ITEM_INDSENDT] = value;
			}
		}


		#endregion

	}
}
