/*
 * Criteria object for contact finds; it inherits every contact field and adds none.
 */
using PrireRel.Data;
using PrireRel.Data.XMLCommands;

namespace PrireRel.CybeTor.MedCom.DL
{
	public class MedComContactCriteriaObject : MedComContactObject
	{
		public MedComContactCriteriaObject()
		{
		}
	}
}
