using System;
using System.ComponentModel;
using PrireRel.Framework;
using PrireRel.BookingNotificationTemplate.DL;

namespace PrireRel.ObdeRa.ActivityNotificationTemplate.DL
{
    /// <summary>
    /// Represents an activity notification template.
    /// </summary>
    public class ActivityNotificationTemplateObject : BookingNotificationTemplateObject
    {
        /// <summary>
        /// Gets or sets the type of this activity notification template.
        /// </summary>
        public ActivityNotificationTemplateTypes ActivityNotificationTemplateType
        {
            // Reads the same "bookingNotificationTemplateType" item as the base template type, so
            // both properties share one stored value.
            get { return (ActivityNotificationTemplateTypes)Items["bookingNotificationTemplateType"]; }
            set { Items["bookingNotificationTemplateType"] = value; }
        }

        /// <summary>
        /// Gets the activity notification template type as text.
        /// </summary>
        public string ActivityNotificationTemplateTypeAsText
        {
            get
            {
                Enum templateType = ActivityNotificationTemplateType;
                // Looks up the enum field by its name to read its Description attribute, for
                // example a member with [Description("X")] yields "X".
                DescriptionAttribute[] attributes = (DescriptionAttribute[])templateType.GetType().GetField(templateType.ToString()).GetCustomAttributes(typeof(DescriptionAttribute), false);
                // Members without a Description attribute fall back to their enum member name.
                if (attributes == null || attributes.Length == 0)
                {
                    return templateType.ToString();
                }
                return attributes[0].Description;
            }
        }

    }
}
