/*
 * Holds one intervention record in the base class's Items store. Each typed property reads its
 * value through a cast and writes it under its ITEM_ key. InterventionID is the only non-nullable
 * field, and UniqueKey converts it to and from text, which makes it the record's identity. The
 * repetition fields, the optional codes and MedicinblandingID are nullable ints. Medicine name,
 * dose values and units, administration form and route, and the batch number are stored as plain
 * strings, with no parsing or validation in this class.
 */
using System;





namespace PrireRel.CybeTor.Journal.Transfer.DL.DataObjects

{
	/// <summary>Data class data object for intervention.</summary>

	[Serializable]

	public class InterventionDataObject : PrireRel.Data.DataObject

	{

		#region constants

		/// <summary>
		/// Serves as the entity name and as the only element of KeyTags, so an intervention sits at
		/// the top of its own key hierarchy.
		/// </summary>
		public const string XMLTAG_ENTITY = "intervention";



		/// <summary>
		/// Each constant matches the text of the DatabaseField attribute on its property. The
		/// attribute repeats the literal rather than referring to the constant, so both must change
		/// together.
		/// </summary>
		public const string ITEM_INTERVENTION_ID = "interventionId";

		public const string ITEM_ART = "art";

		public const string ITEM_BETINGELSE = "betingelse";

		/// <summary>
		/// RepAntal, RepPeriode and RepType are backed by these three keys, each an optional
		/// integer.
		/// </summary>
		public const string ITEM_REP_ANTAL = "repAntal";

		public const string ITEM_REP_PERIODE = "repPeriode";

		public const string ITEM_REP_TYPE = "repType";

		public const string ITEM_FAKTISK_MEDICIN = "faktiskMedicin";

		/// <summary>
		/// A dose is held as a value/unit pair of strings, both for amount and for rate, so the
		/// value text is never parsed as a number here.
		/// </summary>
		public const string ITEM_FAKTISK_DOSIS_MAENGDE_VAERDI = "faktiskDosisMaengdeVaerdi";

		public const string ITEM_FAKTISK_DOSIS_MAENGDE_ENHED = "faktiskDosisMaengdeEnhed";

		public const string ITEM_FAKTISK_DOSIS_HASTIGHED_VAERDI = "faktiskDosisHastighedVaerdi";

		public const string ITEM_FAKTISK_DOSIS_HASTIGHED_ENHED = "faktiskDosisHastighedEnhed";

		public const string ITEM_FAKTISK_ADMINISTRATIONS_MAADE = "faktiskAdministrationsMaade";

		public const string ITEM_FAKTISK_ADMINISTRATIONS_VEJ = "faktiskAdministrationsVej";

		public const string ITEM_FAKTISK_SELV_ADMINISTRATION = "faktiskSelvAdministration";

		public const string ITEM_BATCH_NUMMER_BIOLOGISK_PRODUKT = "batchNummerBiologiskProdukt";

		/// <summary>
		/// This key ends in a capital "ID", unlike the other keys that end in "Id". Properties look
		/// it up only through this constant, so the exact spelling must be kept.
		/// </summary>
		public const string ITEM_MEDICINBLANDING_ID = "medicinblandingID";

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

				// A new one-element array holding only the intervention tag is returned on each
				// read.
				return new string[]{ XMLTAG_ENTITY};

			}

		}



		public override string UniqueKey 

		{ 

			get 

			{  

				// Example: InterventionID 15 gives "15". A null under interventionId makes the int
				// cast in InterventionID throw first.
				return InterventionID.ToString(); 

			} 

			set 

			{ 

				// Text that is not a whole number within Int32 range makes int.Parse throw, and
				// InterventionID is then left unassigned.
				InterventionID = int.Parse(value);

			} 

		}

		#endregion



		#region properties

		#region InterventionID ///<summary>Get/set InterventionID<para />dk: NaturligID</summary>

		/// <summary>Get/set InterventionID<para />dk: NaturligID</summary>

		[DatabaseField("interventionId")]

		public int InterventionID

		{

			get

			{

				// Unboxing to int accepts only a boxed int. A null or a boxed long throws instead
				// of converting.
				return (int)Items[ITEM_INTERVENTION_ID];

			}

			set 

			{

				Items[ITEM_INTERVENTION_ID] = value;

			}

		}

		#endregion



		#region Art ///<summary>Get/set Art<para />dk: Angiver sundhedsfaglig interventions](art)? 1: genoptræning, 2: kontrol, 3: forebyggelse, 4: Behandling</summary>

		/// <summary>Get/set Art<para />dk: Angiver sundhedsfaglig interventions](art)? 1: genoptræning, 2: kontrol, 3: forebyggelse, 4: Behandling</summary>

		[DatabaseField("art")]

		public int? Art

		{

			get

			{

				// Nothing here limits Art to the four codes in its summary. Any int, or null, is
				// stored as given.
				return (int?)Items[ITEM_ART];

			}

			set 

			{

				Items[ITEM_ART] = value;

			}

		}

		#endregion



		#region Betingelse ///<summary>Get/set Betingelse<para />dk: Vilkår/operationalisering for succeskriteriet</summary>

		/// <summary>Get/set Betingelse<para />dk: Vilkår/operationalisering for succeskriteriet</summary>

		[DatabaseField("betingelse")]

		public string Betingelse

		{

			get

			{

				// The string cast returns null unchanged and throws InvalidCastException for a
				// non-string value.
				return (string)Items[ITEM_BETINGELSE];

			}

			set 

			{

				Items[ITEM_BETINGELSE] = value;

			}

		}

		#endregion



		#region RepAntal ///<summary>Get/set RepAntal<para />dk: Repetition, antal</summary>

		/// <summary>Get/set RepAntal<para />dk: Repetition, antal</summary>

		[DatabaseField("repAntal")]

		public int? RepAntal

		{

			get

			{

				// The three repetition fields are stored independently. Setting one never sets or
				// clears the others, so a partial repetition can be held.
				return (int?)Items[ITEM_REP_ANTAL];

			}

			set 

			{

				Items[ITEM_REP_ANTAL] = value;

			}

		}

		#endregion



		#region RepPeriode ///<summary>Get/set RepPeriode<para />dk: Repetition, periode</summary>

		/// <summary>Get/set RepPeriode<para />dk: Repetition, periode</summary>

		[DatabaseField("repPeriode")]

		public int? RepPeriode

		{

			get

			{

				return (int?)Items[ITEM_REP_PERIODE];

			}

			set 

			{

				Items[ITEM_REP_PERIODE] = value;

			}

		}

		#endregion



		#region RepType ///<summary>Get/set RepType<para />dk: Repetition, enhed</summary>

		/// <summary>Get/set RepType<para />dk: Repetition, enhed</summary>

		[DatabaseField("repType")]

		public int? RepType

		{

			get

			{

				return (int?)Items[ITEM_REP_TYPE];

			}

			set 

			{

				Items[ITEM_REP_TYPE] = value;

			}

		}

		#endregion



		#region FaktiskMedicin ///<summary>Get/set FaktiskMedicin<para />dk: Medicin</summary>

		/// <summary>Get/set FaktiskMedicin<para />dk: Medicin</summary>

		[DatabaseField("faktiskMedicin")]

		public string FaktiskMedicin

		{

			get

			{

				// Medicine is held as free text, and no lookup or code check takes place in this
				// class.
				return (string)Items[ITEM_FAKTISK_MEDICIN];

			}

			set 

			{

				Items[ITEM_FAKTISK_MEDICIN] = value;

			}

		}

		#endregion



		#region FaktiskDosisMaengdeVaerdi ///<summary>Get/set FaktiskDosisMaengdeVaerdi<para />dk: Dosis, mængde, værdi</summary>

		/// <summary>Get/set FaktiskDosisMaengdeVaerdi<para />dk: Dosis, mængde, værdi</summary>

		[DatabaseField("faktiskDosisMaengdeVaerdi")]

		public string FaktiskDosisMaengdeVaerdi

		{

			get

			{

				// Example: a dose of 2.5 mg would be held as "2.5" here and "mg" in
				// FaktiskDosisMaengdeEnhed. This class makes no conversion or consistency check
				// between the two.
				return (string)Items[ITEM_FAKTISK_DOSIS_MAENGDE_VAERDI];

			}

			set 

			{

				Items[ITEM_FAKTISK_DOSIS_MAENGDE_VAERDI] = value;

			}

		}

		#endregion



		#region FaktiskDosisMaengdeEnhed ///<summary>Get/set FaktiskDosisMaengdeEnhed<para />dk: Dosis, mængde, enhed</summary>

		/// <summary>Get/set FaktiskDosisMaengdeEnhed<para />dk: Dosis, mængde, enhed</summary>

		[DatabaseField("faktiskDosisMaengdeEnhed")]

		public string FaktiskDosisMaengdeEnhed

		{

			get

			{

				return (string)Items[ITEM_FAKTISK_DOSIS_MAENGDE_ENHED];

			}

			set 

			{

				Items[ITEM_FAKTISK_DOSIS_MAENGDE_ENHED] = value;

			}

		}

		#endregion



		#region FaktiskDosisHastighedVaerdi ///<summary>Get/set FaktiskDosisHastighedVaerdi<para />dk: Dosis, hastighed, værdi</summary>

		/// <summary>Get/set FaktiskDosisHastighedVaerdi<para />dk: Dosis, hastighed, værdi</summary>

		[DatabaseField("faktiskDosisHastighedVaerdi")]

		public string FaktiskDosisHastighedVaerdi

		{

			get

			{

				// A rate follows the same value/unit split, with its unit in
				// FaktiskDosisHastighedEnhed.
				return (string)Items[ITEM_FAKTISK_DOSIS_HASTIGHED_VAERDI];

			}

			set 

			{

				Items[ITEM_FAKTISK_DOSIS_HASTIGHED_VAERDI] = value;

			}

		}

		#endregion



		#region FaktiskDosisHastighedEnhed ///<summary>Get/set FaktiskDosisHastighedEnhed<para />dk: Dosis, hastighed, enhed</summary>

		/// <summary>Get/set FaktiskDosisHastighedEnhed<para />dk: Dosis, hastighed, enhed</summary>

		[DatabaseField("faktiskDosisHastighedEnhed")]

		public string FaktiskDosisHastighedEnhed

		{

			get

			{

				return (string)Items[ITEM_FAKTISK_DOSIS_HASTIGHED_ENHED];

			}

			set 

			{

				Items[ITEM_FAKTISK_DOSIS_HASTIGHED_ENHED] = value;

			}

		}

		#endregion



		#region FaktiskAdministrationsMaade ///<summary>Get/set FaktiskAdministrationsMaade<para />dk: Administrationsform</summary>

		/// <summary>Get/set FaktiskAdministrationsMaade<para />dk: Administrationsform</summary>

		[DatabaseField("faktiskAdministrationsMaade")]

		public string FaktiskAdministrationsMaade

		{

			get

			{

				return (string)Items[ITEM_FAKTISK_ADMINISTRATIONS_MAADE];

			}

			set 

			{

				Items[ITEM_FAKTISK_ADMINISTRATIONS_MAADE] = value;

			}

		}

		#endregion



		#region FaktiskAdministrationsVej ///<summary>Get/set FaktiskAdministrationsVej<para />dk: Indgivelsesvej</summary>

		/// <summary>Get/set FaktiskAdministrationsVej<para />dk: Indgivelsesvej</summary>

		[DatabaseField("faktiskAdministrationsVej")]

		public string FaktiskAdministrationsVej

		{

			get

			{

				return (string)Items[ITEM_FAKTISK_ADMINISTRATIONS_VEJ];

			}

			set 

			{

				Items[ITEM_FAKTISK_ADMINISTRATIONS_VEJ] = value;

			}

		}

		#endregion



		#region FaktiskSelvAdministration ///<summary>Get/set FaktiskSelvAdministration<para />dk: Selvadministration</summary>

		/// <summary>Get/set FaktiskSelvAdministration<para />dk: Selvadministration</summary>

		[DatabaseField("faktiskSelvAdministration")]

		public int? FaktiskSelvAdministration

		{

			get

			{

				// This property is an int? rather than a bool, so reads accept only a boxed int or
				// null; a boxed bool throws InvalidCastException.
				return (int?)Items[ITEM_FAKTISK_SELV_ADMINISTRATION];

			}

			set 

			{

				Items[ITEM_FAKTISK_SELV_ADMINISTRATION] = value;

			}

		}

		#endregion



		#region BatchNummerBiologiskProdukt ///<summary>Get/set BatchNummerBiologiskProdukt<para />dk: Batchnummer for biologisk præparat</summary>

		/// <summary>Get/set BatchNummerBiologiskProdukt<para />dk: Batchnummer for biologisk præparat</summary>

		[DatabaseField("batchNummerBiologiskProdukt")]

		public string BatchNummerBiologiskProdukt

		{

			get

			{

				// The batch number is text, so leading zeros or letters in it are kept as written.
				return (string)Items[ITEM_BATCH_NUMMER_BIOLOGISK_PRODUKT];

			}

			set 

			{

				Items[ITEM_BATCH_NUMMER_BIOLOGISK_PRODUKT] = value;

			}

		}

		#endregion



		#region MedicinblandingID ///<summary>Get/set MedicinblandingID<para />dk: MedicinblandingID</summary>

		/// <summary>Get/set MedicinblandingID<para />dk: MedicinblandingID</summary>

		[DatabaseField("medicinblandingID")]

		public int? MedicinblandingID

		{

			get

			{

				// A null is returned as null, so an intervention without a medicine mix needs no
				// placeholder value.
				return (int?)Items[ITEM_MEDICINBLANDING_ID];

			}

			set 

			{

				Items[ITEM_MEDICINBLANDING_ID] = value;

			}

		}

		#endregion

		#endregion

	}

}
