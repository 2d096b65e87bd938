/*
 * Defines the search criteria for booking types, with every field inherited from
 * BookingTypeObject.
 */
namespace PrireRel.General
{
    public class BookingTypeCriteria
        : BookingTypeObject
    {
        public BookingTypeCriteria()
        {
        }
    }
}
