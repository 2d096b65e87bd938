/*
 * Holds one invoice line as entries in the Items store inherited from DataObject. Each typed
 * property reads and writes Items under one of the string constants below, and its
 * DatabaseFieldAttribute names a column with the same text. EntityTag and KeyTags give the base
 * class the record's tag name and its identifying field, and UniqueKey shows the integer item id
 * as text. Getters cast the stored object directly to the property type, so each stored entry has
 * to hold exactly that type.
 */
using PrireRel.Data;

namespace PrireRel.CybeTor.Invoice.DL
{
	/// <summary>
	/// Data object for a single invoice item.
	/// </summary>
	public class InvoiceItemObject : DataObject
	{

		/// <summary>
		/// Tag name for the whole entity, returned by EntityTag.
		/// </summary>
		public const string XMLTAG_ENTITY = "pridaNiaInvoiceItem";

		/// <summary>
		/// Each constant is the Items key for one property, and its text equals the column name in
		/// that property's DatabaseFieldAttribute, so a key and its attribute must be renamed
		/// together.
		/// </summary>
		public const string ITEM_ITEMID = "itemId";
		public const string ITEM_INVOICEID = "invoiceId";
		public const string ITEM_PRODUCTID = "productId";
		public const string ITEM_AMOUNT = "amount";
		public const string ITEM_DESCRIPTION = "description";
		public const string ITEM_TOOTH_LOCATION = "toothLocation";
		public const string ITEM_CALC_GRANT_FROM_TCARD = "calcGrantFromTCard";
		public const string ITEM_LAB_EXPENSES = "labExpense";
		public const string ITEM_PATIENT_SHARE_WPUBINS = "patientShareWPubIns";
		public const string ITEM_PATIENT_SHARE_WOPUBINS = "patientShareWOPubIns";
		public const string ITEM_PUBLIC_INS_SHARE = "publicInsShare";
		public const string ITEM_DANMARK_SHARE = "danmarkShare";
		public const string ITEM_GRANT_WOTCARD = "grantWOTcard";
		public const string ITEM_GRANT_WTCARD = "grantWTCard";
		public const string ITEM_MAX_GRANT_FROM_TCARD = "maxGrantFromTCard";
		public const string ITEM_MAX_GRANT_FROM_DANMARKD = "maxGrantFromDanmark";
		public const string ITEM_PATIENT_SHARE_MUL_PERC_DANMARK_SCHEME1 = "patientShareMulPercDanmarkScheme1";
		public const string ITEM_PATIENT_SHARE_MUL_PERC_DANMARK_SCHEME2 = "patientShareMulPercDanmarkScheme2";

		#region Public methods

		public override string EntityTag()
		{
			return XMLTAG_ENTITY;
		}

		#endregion

		public override string UniqueKey
		{
			get 
			{
				// Converts with int.ToString and int.Parse, so a key round-trips: item 42 becomes
				// "42", and setting "42" makes ItemId 42.
				return ItemId.ToString();
			}
			set 
			{
				// Throws FormatException for text that is not a whole number and OverflowException
				// for a number outside the int range, so a bad key fails here and ItemId stays as
				// it was.
				ItemId = int.Parse(value);
			}
		}

		public override string[] KeyTags
		{
			get
			{
				// A new array is built on each read, so a caller that changes it does not affect
				// later reads; itemId is the only key field.
				return new string[]
					{
						ITEM_ITEMID
					};
			}
		}

		public InvoiceItemObject()
			: base()
		{

		}

		[DatabaseFieldAttribute("itemId")]
		public int ItemId
		{
			get
			{
				// Unboxing to a plain int throws NullReferenceException when the stored entry is
				// null, unlike the int? getters below, which return null for a null entry.
				return (int) Items[ITEM_ITEMID];
			}
			set
			{
				Items[ITEM_ITEMID] = value;
			}
		}

		[DatabaseFieldAttribute("invoiceId")]
		public int? InvoiceId
		{
			get
			{
				// Casting a boxed int to int? yields its value, and a null entry yields null.
				return (int?) Items[ITEM_INVOICEID];
			}
			set
			{
				Items[ITEM_INVOICEID] = value;
			}
		}

		[DatabaseFieldAttribute("productId")]
		public int? ProductId
		{
			get
			{
				return (int?) Items[ITEM_PRODUCTID];
			}
			set
			{
				Items[ITEM_PRODUCTID] = value;
			}
		}

		[DatabaseFieldAttribute("amount")]
		public int? Amount
		{
			get 
			{
				return (int?) Items[ITEM_AMOUNT];
			}
			set
			{
				Items[ITEM_AMOUNT] = value; 
			}
		}

		[DatabaseFieldAttribute("description")]
		public string Description
		{
			get 
			{
				return (string) Items[ITEM_DESCRIPTION];
			}
			set
			{
				Items[ITEM_DESCRIPTION] = value; 
			}
		}

		[DatabaseFieldAttribute("toothLocation")]
		public string ToothLocation
		{
			get 
			{
				return (string) Items[ITEM_TOOTH_LOCATION];
			}
			set
			{
				Items[ITEM_TOOTH_LOCATION] = value; 
			}
		}

		[DatabaseFieldAttribute("calcGrantFromTCard")]
		public bool CalcGrantFromTCard
		{
			get 
			{
				// Like ItemId, this is a non-nullable cast, so a null entry throws instead of
				// reading as false.
				return (bool) Items[ITEM_CALC_GRANT_FROM_TCARD];
			}
			set
			{
				Items[ITEM_CALC_GRANT_FROM_TCARD] = value; 
			}
		}

		[DatabaseFieldAttribute("labExpense")]
		public double? LabExpenses
		{
			get 
			{
				// An entry written through this setter is a boxed double or null, so it reads back
				// unchanged. An entry of another numeric type, such as a boxed int or decimal,
				// throws InvalidCastException here.
				return (double?) Items[ITEM_LAB_EXPENSES];
			}
			set
			{
				Items[ITEM_LAB_EXPENSES] = value;
			}
		}

		[DatabaseFieldAttribute("patientShareWPubIns")]
		public double? PatientShareWPubIns
		{
			get 
			{
				return (double?) Items[ITEM_PATIENT_SHARE_WPUBINS];
			}
			set
			{
				Items[ITEM_PATIENT_SHARE_WPUBINS] = value;
			}
		}

		[DatabaseFieldAttribute("patientShareWOPubIns")]
		public double? PatientShareWOPubIns
		{
			get 
			{
				return (double?) Items[ITEM_PATIENT_SHARE_WOPUBINS];
			}
			set
			{
				Items[ITEM_PATIENT_SHARE_WOPUBINS] = value;
			}
		}
		
		[DatabaseFieldAttribute("publicInsShare")]
		public double? PublicInsShare
		{
			get 
			{
				return (double?) Items[ITEM_PUBLIC_INS_SHARE];
			}
			set
			{
				Items[ITEM_PUBLIC_INS_SHARE] = value;
			}
		}

		[DatabaseFieldAttribute("danmarkShare")]
		public double? DanmarkShare
		{
			get 
			{
				return (double?) Items[ITEM_DANMARK_SHARE];
			}
			set
			{
				Items[ITEM_DANMARK_SHARE] = value;
			}
		}

		[DatabaseFieldAttribute("grantWOTcard")]
		public double? GrantWOTcard
		{
			get 
			{
				return (double?) Items[ITEM_GRANT_WOTCARD];
			}
			set
			{
				Items[ITEM_GRANT_WOTCARD] = value;
			}
		}

		[DatabaseFieldAttribute("grantWTCard")]
		public double? GrantWTCard
		{
			get 
			{
				return (double?) Items[ITEM_GRANT_WTCARD];
			}
			set
			{
				Items[ITEM_GRANT_WTCARD] = value;
			}
		}
		
		[DatabaseFieldAttribute("maxGrantFromTCard")]
		public double? MaxGrantFromTCard
		{
			get 
			{
				return (double?) Items[ITEM_MAX_GRANT_FROM_TCARD];
			}
			set
			{
				Items[ITEM_MAX_GRANT_FROM_TCARD] = value;
			}
		}

		[DatabaseFieldAttribute("maxGrantFromDanmark")]
		public double? MaxGrantFromDanmark
		{
			get
			{
				// Same nullable double pattern as the grant fields above: a null entry reads as
				// null, not as zero.
				return (double?)Items[ITEM_MAX_GRANT_FROM_DANMARKD];
			}
			set
			{
				Items[ITEM_MAX_GRANT_FROM_DANMARKD] = value;
			}
		}

		[DatabaseFieldAttribute("patientShareMulPercDanmarkScheme1")]
		public double? PatientShareMulPercDanmarkSceme1
		{
			get
			{
				// The Items key and the column name come from the constant, not from the property
				// name, so renaming the property leaves storage and mapping unchanged.
				return (double?)Items[ITEM_PATIENT_SHARE_MUL_PERC_DANMARK_SCHEME1];
			}
			set
			{
				Items[ITEM_PATIENT_SHARE_MUL_PERC_DANMARK_SCHEME1] = value;
			}
		}

		[DatabaseFieldAttribute("patientShareMulPercDanmarkScheme2")]
		public double? PatientShareMulPercDanmarkSceme2
		{
			get
			{
				return (double?)Items[ITEM_PATIENT_SHARE_MUL_PERC_DANMARK_SCHEME2];
			}
			set
			{
				Items[ITEM_PATIENT_SHARE_MUL_PERC_DANMARK_SCHEME2] = value;
			}
		}
	}
}
