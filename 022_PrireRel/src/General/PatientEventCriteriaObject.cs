namespace PrireRel.General
{
    /// <summary>
    /// Criteria object for finding patient events; it differs from the data object only by its
    /// XML tag.
    /// </summary>
    public class PatientEventCriteriaObject : PatientEventObject
    {
        public const string XMLTAG_ENTITY_CRIT = "patientEventCriteria";

        public PatientEventCriteriaObject() : base()
        {
        }

        public override string EntityTag()
        {
            return XMLTAG_ENTITY_CRIT;
        }
    }
}
