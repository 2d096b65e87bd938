/*
 * Carries the import status of one patient's journal as four string-valued entries in the
 * inherited Items store: patient ID, county name, status and job ID. The patient ID is the unique
 * key. The three status constants supply the status texts, but the status setter stores any string
 * without checking it against them.
 */
namespace PrireRel.CybeTor.Journal.DL.Transfer.DataObjects
{
  /// <summary>
  /// Summary description for JournalTransferStatusDataObject.
  /// </summary>
  public class JournalTransferStatusDataObject: PrireRel.Data.DataObject
  {
    public JournalTransferStatusDataObject()
    {
    }
    
    // Must match <tag name> for this data object class (DataLayer.xml)
    public const string XMLTAG_ENTITY = "journalImportStatus";
        // All fields must have a value
        public const string ITEMS_PATIENT_ID = "patientId";
        public const string ITEMS_COUNTY_NAME = "countyName";
        public const string ITEMS_STATUS = "status";
        public const string ITEMS_JOB_ID = "jobId";

        /// <summary>
        /// This text, like FAILED and SUCCESS, is matched exactly only if callers write these
        /// constants rather than their own literals into status.
        /// </summary>
        public const string ACTIVE = "being_imported";
        public const string FAILED = "failed_import";
        public const string SUCCESS = "successful_import";

    public override string EntityTag()
		{
			return XMLTAG_ENTITY; 
		}

		public override string[] KeyTags
		{
			get
			{
				return new string[] {XMLTAG_ENTITY};
			}
		}

    public override string UniqueKey
    {
      get
      {
        // ToString needs a non-null entry, so a null patient ID throws NullReferenceException
        // here, while the PatientID getter simply returns null.
        return this.Items[ITEMS_PATIENT_ID].ToString();
      }
      set
      {
        this.Items[ITEMS_PATIENT_ID] = value;
      }
    }
    
    // Public properties referring to local items
    [PrireRel.Data.DataObject.DatabaseFieldAttribute("patientId")]
    public string PatientID
    {
      get
      {
        return (string) this.Items[ITEMS_PATIENT_ID];
      }
      set
      {
        this.Items[ITEMS_PATIENT_ID] = value;
      }
    }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("countyName")]
        public string countyName
        {
            get
            {
                // These getters call ToString instead of casting, so any stored type comes back as
                // text, but a null entry throws NullReferenceException.
                return this.Items[ITEMS_COUNTY_NAME].ToString();
            }
            set
            {
                this.Items[ITEMS_COUNTY_NAME] = value;
            }
        }

        [PrireRel.Data.DataObject.DatabaseFieldAttribute("status")]
        public string status
        {
            get
            {
                return this.Items[ITEMS_STATUS].ToString();
            }
            set
            {
                this.Items[ITEMS_STATUS] = value;
            }
        }
        [PrireRel.Data.DataObject.DatabaseFieldAttribute("jobId")]
        public string jobId
        {
            get
            {
                return this.Items[ITEMS_JOB_ID].ToString();
            }
            set
            {
                this.Items[ITEMS_JOB_ID] = value;
            }
        }

    }
}
