/*
 * Criteria type for server-log searches, adding nothing to ServerLogObject's fields.
 */
using PrireRel.Data;

namespace PrireRel.General
{
	public class ServerLogCriteria:ServerLogObject
	{
		public ServerLogCriteria()
		{
		}
	}
}
