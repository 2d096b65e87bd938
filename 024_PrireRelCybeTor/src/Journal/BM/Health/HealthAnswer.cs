/*
 * Answer values for a health question, yes and no among them.
 */
namespace PrireRel.CybeTor.Journal.BM.Health
{
	public enum HealthAnswer
	{
		YES,
		NO,
		DONTKOW,
		NONE
	}
}
