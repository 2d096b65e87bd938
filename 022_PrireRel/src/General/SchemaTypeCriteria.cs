/*
 * Criteria type for schema-type searches, adding nothing to SchemaTypeObject's fields.
 */
using PrireRel.Data;

namespace PrireRel.General
{
	public class SchemaTypeCriteria:SchemaTypeObject
	{
		public SchemaTypeCriteria()
		{
		}
	}
}
