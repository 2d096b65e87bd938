/*
 * Declares XML serialization: ToXML returns a string and FromXML takes one.
 */
namespace PrireRel.CybeTor.DynamicSchema.UI.DynamicQs.Controls.PropertyHelpers
{
	public interface IProperties
	{
		string ToXML();

		void FromXML(string xml);
	}
}
