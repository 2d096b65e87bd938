/*
 * Empty subclass that the template manager uses as its search criteria type.
 */
namespace PrireRel.CybeTor.BookingNotificationTemplate.DL {

	public class BookingNotificationTemplateCriteria : BookingNotificationTemplateObject
	{
    	
	}
}
