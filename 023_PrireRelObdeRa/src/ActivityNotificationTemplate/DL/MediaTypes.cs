namespace PrireRel.ObdeRa.ActivityNotificationTemplate.DL
{
    /// <summary>
    /// How a notification template is sent: the template's stored MediaId (2 digital post, 3 SMS,
    /// as the template editor sets them).
    /// </summary>
    public enum MediaTypes
    {
        DigitalPost = 2,
        SMS = 3
    }
}
