/*
 * Builds the display row for one activity notification template in an admin list view. The
 * constructor loads the "bookingStatus" keyword once, and Populate uses it to turn a template's
 * booking status into display text. Populate reads the template from the row's Tag and walks the
 * view's column headers in order. For each header it chooses a display text and a sort value, then
 * hands both lists to the row together.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using PrireRel.ObdeRa.ActivityNotificationTemplate.DL;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.BookingNotificationTemplate.DL;
using PrireRel.Framework;
using PrireRel.Controls;

namespace PrireRel.ObdeRa.ActivityNotificationTemplate.UI
{
    /// <summary>
    /// Represents a view format which lists activity notification templates.
    /// </summary>
    public class ActivityNotificationTemplateAdminViewFormat : ListViewFormat
    {
        /// <summary>
        /// Shared by every Populate call on this format, so the keyword is fetched only once per
        /// instance.
        /// </summary>
        private Keyword kw;

        public ActivityNotificationTemplateAdminViewFormat()
        {
            kw = DataManagerFactory.keywordManager.GetKeyword("bookingStatus");
        }

        #region ListViewFormat Members

        public override void Populate(CleverListViewItem CLVI)
        {
            // The Tag must hold an ActivityNotificationTemplateObject, or the cast throws.
            ActivityNotificationTemplateObject activityNotificationTemplate = (ActivityNotificationTemplateObject)CLVI.Tag;

            List<string> itemTexts = new System.Collections.Generic.List<string>();
            List<object> sortItems = new List<object>();
            foreach (ColumnHeader ch in this.ColumnHeaders)
            {
                // Header text is lowercased before matching, so a header of "ID" still hits the
                // "id" case.
                string columnText = ch.Text.ToLower();
                switch (columnText)
                {
                    case "id":
                        itemTexts.Add(activityNotificationTemplate.BookingNotificationTemplateId.ToString());
                        // The sort value is the numeric id rather than its text, so "10" is not
                        // placed before "9".
                        sortItems.Add(activityNotificationTemplate.BookingNotificationTemplateId);
                        break;

                    case "aktivitetsstatus":
                        string bookingStatus = "";
                        // SMS templates and consent-request templates show an empty status,
                        // whatever their stored booking status is.
                        if ((activityNotificationTemplate.MediaId == (int)MediaTypes.SMS) || 
                            (activityNotificationTemplate.ActivityNotificationTemplateType == ActivityNotificationTemplateTypes.ConsentRequest))
                        {
                            bookingStatus = "";
                        }
                        else
                        {
                            // The status is converted to its string form and looked up in the
                            // keyword loaded by the constructor.
                            bookingStatus = kw.GetItemText(activityNotificationTemplate.BookingStatus.ToString());
                        }
                        
                        itemTexts.Add(bookingStatus);
                        sortItems.Add(bookingStatus);
                        break;

                    case "type":
                        itemTexts.Add(activityNotificationTemplate.ActivityNotificationTemplateTypeAsText);
                        sortItems.Add(activityNotificationTemplate.ActivityNotificationTemplateTypeAsText);
                        break;

                    case "media":
                        string mediaId = "";
                        switch (activityNotificationTemplate.MediaId)
                        {
                            case (int)MediaTypes.DigitalPost:
                                mediaId = "Digital Post";
                                break;
                            case (int)MediaTypes.SMS:
                                mediaId = "SMS";
                                break;
                            // Any media id other than digital post or SMS is shown as "Invalid"
                            // rather than left blank.
                            default:
                                mediaId = "Invalid";
                                break;
                        }
                        itemTexts.Add(mediaId);
                        sortItems.Add(mediaId);
                        break;
                    
                    case "skema":
                        string schema = "";
                        // Only SMS and digital-post templates show the health request schema; every other
                        // type leaves the column empty.
                        if ((activityNotificationTemplate.MediaId == (int)MediaTypes.SMS) || (activityNotificationTemplate.MediaId == (int)MediaTypes.DigitalPost))
                        {
                            schema = EnumHelper.GetEnumDescriptionText(RequestSchemas.HealthSchema);
                        }
                        else
                        {
                            schema = "";
                        }
                        itemTexts.Add(schema);
                        sortItems.Add(schema);
                        break;
                    // Unknown headers still get a "?" entry, so both lists keep exactly one entry
                    // per column.
                    default:
                        itemTexts.Add("?");
                        sortItems.Add("?");
                        break;
                }

            }

            // Both lists are in header order, so each text and sort value lines up with its
            // column.
            CLVI.Populate(itemTexts, sortItems);
        }

        #endregion
    }
}
