/*
 * Numbers notification template types and gives each a Danish display text through a Description
 * attribute.
 */
using System.ComponentModel;

namespace PrireRel.ObdeRa.ActivityNotificationTemplate.DL
{
    public enum ActivityNotificationTemplateTypes
    {
        [Description("Besked")]
        Message = 0,
        [Description("Påmindelse")]
        Reminder = 1,
        /// <summary>
        /// No member has 2 or 3, so stored numbers depend on these explicit values.
        /// </summary>
        [Description("Samtykke anmoding")]
        ConsentRequest = 4,
        [Description("Besked til bruger")]
        MessageHealthcarePerson = 5,
        [Description("Påmindelse til bruger")]
        ReminderHealthcarePerson = 6
    }
}
