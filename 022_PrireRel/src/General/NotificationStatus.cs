namespace PrireRel.General
{
    /// <summary>
    /// The sending state of a booking notification (BookingNotificationObject.Status).
    /// </summary>
    public enum NotificationStatus
    {
        NotSent = 0,
        Sent = 1,
    }
}
