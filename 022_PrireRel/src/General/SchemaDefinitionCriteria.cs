/*
 * Adds nothing to SchemaDefinitionObject and constructs through its parameterless base
 * constructor.
 */
namespace PrireRel.General
{
	public class SchemaDefinitionCriteria : SchemaDefinitionObject
	{
		public SchemaDefinitionCriteria() : base()
		{			
		}
	}
}
