namespace PrireRel.General
{
    /// <summary>
    /// How a booking notification is sent (BookingNotificationObject.BookingNotificationType).
    /// </summary>
    public enum BookingNotificationType
    {
        Email = 2,
        SMS = 3,
    }
}
