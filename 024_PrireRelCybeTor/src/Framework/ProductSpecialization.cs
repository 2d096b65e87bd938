/*
 * Empty subclass of Statics that adds no members of its own.
 */
namespace PrireRel.CybeTor.Framework
{
	public class ProductSpecialization : Statics
	{
		public ProductSpecialization()
		{
		}
	}
}
