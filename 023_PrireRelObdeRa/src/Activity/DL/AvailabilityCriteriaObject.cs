namespace PrireRel.ObdeRa.Activity.DL
{
	/// <summary>
	/// Criteria object for finding availabilities; it differs from the data object only by its
	/// XML tag.
	/// </summary>
	public class AvailabilityCriteriaObject : AvailabilityObject
	{
		public const string XMLTAG_ENTITY_CRIT = "availabilityCriteria";

		public override string EntityTag()
		{
			return XMLTAG_ENTITY_CRIT;
		}

		public AvailabilityCriteriaObject() : base()
		{
		}
	}
}
