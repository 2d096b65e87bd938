/*
 * Splash form contract with one call that takes a status message string.
 */
namespace PrireRel.CybeTor.Framework
{
	public interface IFormSplash
	{
		void SetStatusProgressTick(string msg);
	}
}
