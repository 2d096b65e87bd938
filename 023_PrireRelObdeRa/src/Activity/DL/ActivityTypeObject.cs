using System.ComponentModel;
using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.DL
{
    /// <summary>
    /// An activity type: the booking type of the child-health client.
    /// </summary>
    public class ActivityTypeObject : BookingTypeObject
    {
        /// <summary>
        /// Who a type may be booked for, stored as BookingCategory (the admin combo's index). A
        /// parent's activity offers no child-only type and a child's no parent-only type.
        /// </summary>
        public enum BookingCategories
        {
            [Description("Alle")]
            All = 0,
            [Description("Kun barn")]
            ChildOnly = 1,
            [Description("Kun forælder")]
            ParentOnly = 2
        }

        public ActivityTypeObject() : base()
        {
        }

        public int Id
        {
            get { return BookingTypeId; }
        }
    }
}
