/*
 * Exposes a MultiSelect flag with no getter, so callers can only set it.
 */
namespace PrireRel.CybeTor.Controls
{
	public interface IFindClinics
	{
		bool MultiSelect
		{
			set;
		}
	}
}
