/*
 * Lists request schema kinds with Danish Description texts. HealthSchema is 0.
 */
using System.ComponentModel;

namespace PrireRel.ObdeRa.ActivityNotificationTemplate.DL
{
    public enum RequestSchemasSund
    {
        [Description("Helbredsskema")]
        HealthSchema = 0
    }
}
