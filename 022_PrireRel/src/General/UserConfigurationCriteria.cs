/*
 * Criteria type for user-configuration lookups, adding nothing to UserConfigurationObject's
 * fields.
 */
using PrireRel.Data;

namespace PrireRel.General
{
	public class UserConfigurationCriteria:UserConfigurationObject
	{
		public UserConfigurationCriteria()
		{
		}
	}
}
