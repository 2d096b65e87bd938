/*
 * Enumerates four booking notification template kinds, numbered 0 to 3, each carrying a
 * Description attribute with its text.
 */
using System.ComponentModel;

namespace PrireRel.CybeTor.BookingNotificationTemplate.DL
{
	public enum BookingNotificationTemplateTypes
	{
		[Description("Besked")]
		Message = 0,
		[Description("Påmindelse")]
		Reminder = 1,
		[Description("Skema anmodning")]
		SchemaRequest = 2,
		[Description("Manuel skema anmodning")]
		SchemaRequestManual = 3,
	}
}
