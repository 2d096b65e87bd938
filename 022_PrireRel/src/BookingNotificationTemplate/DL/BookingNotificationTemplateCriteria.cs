/*
 * Search criteria used for template lookups: an empty subclass that keeps the same item keys as
 * BookingNotificationTemplateObject.
 */
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Interfaces;

namespace PrireRel.BookingNotificationTemplate.DL
{
	public class BookingNotificationTemplateCriteria : BookingNotificationTemplateObject
	{
		public BookingNotificationTemplateCriteria()
		{
		}
	}
}
