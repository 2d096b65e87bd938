/*
 * Child details object that differs only in reporting its own criteria XML entity tag.
 */
using PrireRel.Data;

namespace PrireRel.ObdeRa.ChildDetails.DL
{
	public class ChildDetailsCriteriaObject :ChildDetailsObject
	{
		public const string XMLTAG_ENTITY_CRIT = "childDetailsCriteria";

		public override string EntityTag()
		{
			return XMLTAG_ENTITY_CRIT;
		}

		public ChildDetailsCriteriaObject()
		{
		}
	}
}
