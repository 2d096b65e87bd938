/*
 * Plugs activity notification template types into the inherited booking notification template data
 * manager, which calls these factory overrides whenever it needs a new record or criteria object.
 */
using System.Windows.Forms;
using System.Data.SqlClient;

using PrireRel.General;
using PrireRel.Data;
using PrireRel.BookingNotificationTemplate.DL;

namespace PrireRel.ObdeRa.ActivityNotificationTemplate.DL
{
    public class ActivityNotificationTemplateDataManager : BookingNotificationTemplateDataManager
    {
        protected override PrireRel.Data.DataObject GetNewDataObject()
        {
            return new ActivityNotificationTemplateObject();
        }

        /// <summary>
        /// Returning the activity criteria type lets searches carry the activity-specific template
        /// fields.
        /// </summary>
        protected override PrireRel.Data.DataObject GetNewCriteriaDataObject()
        {
            return new ActivityNotificationTemplateCriteria();
        }


    }
}
