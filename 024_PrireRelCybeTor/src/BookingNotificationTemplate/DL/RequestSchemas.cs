/*
 * Defines one request schema value, HealthSchema, which is zero and carries a Description
 * attribute.
 */
using System.ComponentModel;

namespace PrireRel.CybeTor.BookingNotificationTemplate.DL
{
	public enum RequestSchemas
	{
		[Description("Helbredsskema")]
		HealthSchema = 0,
	}
}
