/*
 * Holds a patient's complete journal as one object: a string patient ID, which is also the unique
 * key, and a set of ArrayList properties, each stored untyped in the inherited Items store under
 * its ITEM_ constant. GetChildObject turns a child tag name into a new, empty data object of the
 * matching class, including CountyDataObject and InterventionsstatusDataObject from the
 * Journal.DL.Transfer namespace. The list properties do not check the types of their elements.
 * Most list keys are a child tag with "List" appended, but the tag text must match exactly.
 */
using System;


namespace PrireRel.CybeTor.Journal.Transfer.DL.DataObjects
{
	// DataObject for holding the complete journal for somebody
	
	/// <summary>
	/// Summary description for JournalTransferDataObject.
	/// </summary>
	public class JournalTransferDataObject: PrireRel.Data.DataObject
	{
		/// <summary>
		/// Sets nothing, so each property gives whatever Items holds for its key until a setter is
		/// called.
		/// </summary>
		public JournalTransferDataObject()
		{
		}
		
		// Must match <tag name> for this data object class (CybeTor.xml)
		public const string XMLTAG_ENTITY = "journalTransfer";
	    
		// All fields must have a value
		public const string ITEM_PATIENT_ID = "patientId";
		
		/// <summary>
		/// This key holds the county list, whose child elements come from the "county" case of
		/// GetChildObject; that case uses CountyDataObject.XMLTAG_ENTITY rather than this constant.
		/// </summary>
		public const string ITEM_COUNTY = "county";
		/// <summary>
		/// Each list key below is repeated as a literal in its property's DatabaseFieldAttribute;
		/// the two are separate copies, so renaming one leaves the other unchanged.
		/// </summary>
		public const string ITEM_FORLOEB_LIST = "forloebList";
		public const string ITEM_FORLOEB_SYMBOLISERING_LIST = "forloebSymboliseringList";
		public const string ITEM_DIAGNOSE_LIST = "diagnoseList";
		public const string ITEM_DIAGNOSESTATUSLIST = "diagnoseStatusList";
		public const string ITEM_DIAGNOSTIK_NOTAT_LIST = "diagnostikNotatList";
		public const string ITEM_INDIKATIONSTILKNYTNING_LIST = "indikationstilknytningList";
		public const string ITEM_INTERVENTION_LIST = "interventionList";
		public const string ITEM_INTERVENTIONSSTATUS_LIST = "interventionsstatusList";
		public const string ITEM_INTERVENTIONSNOTAT_LIST = "interventionsnotatList";
		public const string ITEM_INTERVENTIONSRESULTAT_LIST = "interventionsresultatList";
		public const string ITEM_RESULTATSTATUS_LIST = "resultatStatusList";
		public const string ITEM_GEPJ_RETTELSE_LIST = "gepjRettelseList";
		public const string ITEM_TILSTAND_SPEC_LIST = "tilstandSpecList";
		public const string ITEM_AKTIVITET_SPEC_LIST = "aktivitetSpecList";
		public const string ITEM_ANATOMI_LIST = "anatomiList";
		public const string ITEM_EKSTERN_ID_LIST = "eksternIdList";
		public const string ITEM_USED_SKS_KODE_LIST = "usedSKSKodeList";
		public const string ITEM_IDELING_LIST = "iDelingList";
		public const string ITEM_RINFO_ELEMENT_LIST = "rInfoElementList";
		public const string ITEM_SCOR_REGISTRATION_LIST = "sCORRegistrationList";
		public const string ITEM_DENTIST_LIST = "dentistList";
		public const string ITEM_DENTIST_WITHOUT_AUTHORIZATION_ID_LIST = "dentistWithoutAuthorizationIdList";

        public override string EntityTag()
		{
			return XMLTAG_ENTITY; 
		}

		public override string[] KeyTags
		{
			get
			{
				// A new array is built on every read, so a caller may change the returned array
				// without affecting this object.
				return new string[] {XMLTAG_ENTITY};
			}
		}

		public override string UniqueKey
		{
			get
			{
				// ToString needs a non-null entry, so a null patient ID throws
				// NullReferenceException here, while the PatientID getter returns null for it.
				return Items[ITEM_PATIENT_ID].ToString();
			}
			set
			{
				Items[ITEM_PATIENT_ID] = value;
			}
		}

		#region Public properties referring to local items
		/// <summary>
		/// UniqueKey and PatientID read and write the same ITEM_PATIENT_ID entry, so setting either
		/// one changes the other.
		/// </summary>
		[PrireRel.Data.DataObject.DatabaseFieldAttribute("patientId")]
		public string PatientID
		{
			get
			{
				return (string) Items[ITEM_PATIENT_ID];
			}
			set
			{
				Items[ITEM_PATIENT_ID] = value;
			}
		}

		/// <summary>
		/// County is an ArrayList like the lists below, even though its name is singular. The cast
		/// returns null for a null entry and throws InvalidCastException for any other
		/// non-ArrayList entry.
		/// </summary>
		[PrireRel.Data.DataObject.DatabaseFieldAttribute("county")]
		public System.Collections.ArrayList County
		{
			get
			{
				return (System.Collections.ArrayList) Items[ITEM_COUNTY];
			}
			set
			{
				Items[ITEM_COUNTY] = value;
			}
		}
		
        /// <summary>
        /// Every list getter below casts in the same way, so each entry must be null or an
        /// ArrayList; its element types are not checked here.
        /// </summary>
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("forloebList")]
        public System.Collections.ArrayList ForloebList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_FORLOEB_LIST];
            }
            set
            {
                Items[ITEM_FORLOEB_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("forloebSymboliseringList")]
        public System.Collections.ArrayList ForloebSymboliseringList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_FORLOEB_SYMBOLISERING_LIST];
            }
            set
            {
                Items[ITEM_FORLOEB_SYMBOLISERING_LIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("diagnoseList")]
        public System.Collections.ArrayList DiagnoseList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_DIAGNOSE_LIST];
            }
            set
            {
                Items[ITEM_DIAGNOSE_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("diagnoseStatusList")]
        public System.Collections.ArrayList DiagnoseStatusList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_DIAGNOSESTATUSLIST];
            }
            set
            {
                Items[ITEM_DIAGNOSESTATUSLIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("diagnostikNotatList")]
        public System.Collections.ArrayList DiagnostikNotatList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_DIAGNOSTIK_NOTAT_LIST];
            }
            set
            {
                Items[ITEM_DIAGNOSTIK_NOTAT_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("indikationstilknytningList")]
        public System.Collections.ArrayList IndikationstilknytningList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_INDIKATIONSTILKNYTNING_LIST];
            }
            set
            {
                Items[ITEM_INDIKATIONSTILKNYTNING_LIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("interventionList")]
        public System.Collections.ArrayList InterventionList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_INTERVENTION_LIST];
            }
            set
            {
                Items[ITEM_INTERVENTION_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("interventionsstatusList")]
        public System.Collections.ArrayList InterventionsstatusList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_INTERVENTIONSSTATUS_LIST];
            }
            set
            {
                Items[ITEM_INTERVENTIONSSTATUS_LIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("interventionsnotatList")]
        public System.Collections.ArrayList InterventionsnotatList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_INTERVENTIONSNOTAT_LIST];
            }
            set
            {
                Items[ITEM_INTERVENTIONSNOTAT_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("interventionsresultatList")]
        public System.Collections.ArrayList InterventionsresultatList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_INTERVENTIONSRESULTAT_LIST];
            }
            set
            {
                Items[ITEM_INTERVENTIONSRESULTAT_LIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("resultatStatusList")]
        public System.Collections.ArrayList ResultatStatusList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_RESULTATSTATUS_LIST];
            }
            set
            {
                Items[ITEM_RESULTATSTATUS_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("gepjRettelseList")]
        public System.Collections.ArrayList GEpjRettelseList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_GEPJ_RETTELSE_LIST];
            }
            set
            {
                Items[ITEM_GEPJ_RETTELSE_LIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("tilstandSpecList")]
        public System.Collections.ArrayList TilstandSpecList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_TILSTAND_SPEC_LIST];
            }
            set
            {
                Items[ITEM_TILSTAND_SPEC_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("aktivitetSpecList")]
        public System.Collections.ArrayList AktivitetSpecList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_AKTIVITET_SPEC_LIST];
            }
            set
            {
                Items[ITEM_AKTIVITET_SPEC_LIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("anatomiList")]
        public System.Collections.ArrayList AnatomiList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_ANATOMI_LIST];
            }
            set
            {
                Items[ITEM_ANATOMI_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("eksternIdList")]
        public System.Collections.ArrayList EksternIdList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_EKSTERN_ID_LIST];
            }
            set
            {
                Items[ITEM_EKSTERN_ID_LIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("usedSKSKodeList")]
        public System.Collections.ArrayList UsedSKSKodeList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_USED_SKS_KODE_LIST];
            }
            set
            {
                Items[ITEM_USED_SKS_KODE_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("iDelingList")]
        public System.Collections.ArrayList IDelingList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_IDELING_LIST];
            }
            set
            {
                Items[ITEM_IDELING_LIST] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("rInfoElementList")]
        public System.Collections.ArrayList RInfoElementList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_RINFO_ELEMENT_LIST];
            }
            set
            {
                Items[ITEM_RINFO_ELEMENT_LIST] = value;
            }
        }

        /// <summary>
        /// The key and attribute use "sCORRegistrationList", while the property drops the List
        /// suffix, so code reaches this entry as SCORRegistration.
        /// </summary>
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("sCORRegistrationList")]
        public System.Collections.ArrayList SCORRegistration
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_SCOR_REGISTRATION_LIST];
            }
            set
            {
                Items[ITEM_SCOR_REGISTRATION_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("dentistList")]
        public System.Collections.ArrayList DentistList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_DENTIST_LIST];
            }
            set
            {
                Items[ITEM_DENTIST_LIST] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("dentistWithoutAuthorizationIdList")]
        public System.Collections.ArrayList DentistWithoutAuthorizationIdList
        {
            get
            {
                return (System.Collections.ArrayList) Items[ITEM_DENTIST_WITHOUT_AUTHORIZATION_ID_LIST];
            }
            set
            {
                Items[ITEM_DENTIST_WITHOUT_AUTHORIZATION_ID_LIST] = value;
            }
        }
		#endregion

		// Translate the names from CybeTor.xml to the correct data objects
        public override PrireRel.Data.DataObject GetChildObject(string ChildTagName)
        {
            // A C# string switch compares ordinally and case-sensitively, so "Diagnose" or "
            // diagnose" does not match "diagnose" and falls to the default branch. Each match
            // builds a new empty object, so two calls with the same tag never share an instance.
            switch (ChildTagName)
            {
                // Most tags are the list keys without the List suffix; for example, "forloeb"
                // pairs with "forloebList".
                case "forloeb": 
                    return new ForloebDataObject();
                case "forloebSymbolisering": 
                    return new ForloebSymboliseringDataObject();
                case "diagnose": 
                    return new DiagnoseDataObject();
                case "diagnoseStatus": 
                    return new DiagnoseStatusDataObject();
                case "diagnostikNotat": 
                    return new DiagnostikNotatDataObject();
                case "indikationstilknytning": 
                    return new IndikationstilknytningDataObject();
                case "intervention": 
                    return new InterventionDataObject();
                case "interventionsstatus":
                    // Qualified names such as this one resolve through the enclosing
                    // PrireRel.CybeTor namespace to classes in
                    // PrireRel.CybeTor.Journal.DL.Transfer.DataObjects, which is not this file's
                    // namespace. This one is the InterventionsstatusDataObject keyed by
                    // kontekstID.
                    return new Journal.DL.Transfer.DataObjects.InterventionsstatusDataObject();
                case "interventionsnotat": 
                    return new InterventionsnotatDataObject();
                case "interventionsresultat": 
                    return new InterventionsresultatDataObject();
                case "resultatStatus":
                    return new Journal.DL.Transfer.DataObjects.ResultatStatusDataObject();
                // The tag here is "gEpjRettelse" with a capital E, while the list key is
                // "gepjRettelseList". Because matching is case-sensitive, only the capital-E form
                // builds a GEpjRettelseDataObject.
                case "gEpjRettelse": 
                    return new GEpjRettelseDataObject();
                case "tilstandSpec":
                    return new Journal.DL.Transfer.DataObjects.TilstandSpecDataObject();
                case "aktivitetSpec": 
                    return new AktivitetSpecDataObject();
                case "anatomi": 
                    return new AnatomiDataObject();
                case "eksternId": 
                    return new EksternIdDataObject();
                // This case label is a constant, CountyDataObject.XMLTAG_ENTITY, which is
                // "county". Changing that constant changes which child tag builds a
                // CountyDataObject, while the County property's key stays "county".
                case CybeTor.Journal.DL.Transfer.DataObjects.CountyDataObject.XMLTAG_ENTITY:
                    return new Journal.DL.Transfer.DataObjects.CountyDataObject();
                case "iDeling": 
                    return new IDelingDataObject();
                case "rInfoElement":
                    return new Journal.DL.Transfer.DataObjects.RInfoElementDataObject();
                case "sCORRegistration":
                    return new Journal.DL.Transfer.DataObjects.SCORRegistrationDataObject();
                case "dentist":
                    // Unlike the other cases, this one returns a type from the
                    // PrireRel.CybeTor.Dentist.DL namespace, DentistObject, rather than a journal
                    // transfer data object.
                    return new CybeTor.Dentist.DL.DentistObject();
				default:
					// Any unmatched tag ends the call with a plain System.Exception: ChildTagName
					// "foo" gives the message "Unknown child object foo". A null tag also lands
					// here, because no case matches null, and gives "Unknown child object ".
					throw new Exception("Unknown child object " + ChildTagName);
            }
        }

	}
}
