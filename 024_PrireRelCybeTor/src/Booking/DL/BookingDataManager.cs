/*
 * Makes the inherited booking manager produce this module's extended BookingObject as its new data
 * object.
 */
using PrireRel.Data;
using PrireRel.General;

namespace PrireRel.CybeTor.Booking.DL
{
    public class BookingDataManager : BookingManager
    {
        protected override DataObject GetNewDataObject()
        {
            return new BookingObject();
        }
    }
}
