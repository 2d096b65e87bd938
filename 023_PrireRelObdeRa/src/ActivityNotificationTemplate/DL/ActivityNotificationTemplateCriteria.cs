/*
 * Criteria type for activity notification template queries, with no members of its own.
 */
namespace PrireRel.ObdeRa.ActivityNotificationTemplate.DL
{
    public class ActivityNotificationTemplateCriteria : ActivityNotificationTemplateObject
    {
        public ActivityNotificationTemplateCriteria() { }
    }

}
