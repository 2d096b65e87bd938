namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
    /// Booking categories (an activity type's bookingCategory) that are held apart from the
    /// three the type admin offers (ActivityTypeObject.BookingCategories). Booking several
    /// activities at once offers no type of the Special category. The code gives no value for it:
    /// it takes the first one after those three (0-2).
    /// </summary>
    public enum BookingCategory
    {
        Special = 3
    }
}
