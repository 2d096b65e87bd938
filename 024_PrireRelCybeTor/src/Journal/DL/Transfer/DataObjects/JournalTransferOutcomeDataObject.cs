namespace PrireRel.CybeTor.Journal.DL.Transfer.DataObjects
{
  /// <summary>
  /// Summary description for JournalTransferOutcomeDataObject.
  /// </summary>
  public class JournalTransferOutcomeDataObject: PrireRel.Data.DataObject
  {
    /// <summary>
    /// Carries only the job id returned when an import command is started.
    /// </summary>
    public JournalTransferOutcomeDataObject()
    {
    }
    
    // Must match <tag name> for this data object class (DataLayer.xml)
    public const string XMLTAG_ENTITY = "journalImportCommandOutput";
    // All fields must have a value
        public const string ITEMS_JOB_ID = "jobId";
    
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
        // ToString on a missing job id throws, while JobId returns null for the same state.
        return this.Items[ITEMS_JOB_ID].ToString();
      }
      set
      {
        this.Items[ITEMS_JOB_ID] = value;
      }
    }
    
    // Public properties referring to local items
    [PrireRel.Data.DataObject.DatabaseFieldAttribute("jobId")]
    public string JobId
    {
      get
      {
        return (string) this.Items[ITEMS_JOB_ID];
      }
      set
      {
        this.Items[ITEMS_JOB_ID] = value;
      }
    } 
  }
}
