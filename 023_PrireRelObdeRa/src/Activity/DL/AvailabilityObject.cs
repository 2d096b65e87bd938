/*
 * Availability entry type that adds the ICalendarEntry interface to the shared calendar
 * availability object and declares no new members.
 */
using PrireRel.Calendar.Interfaces;
using PrireRel.Controls;
using PrireRel.General;

namespace PrireRel.ObdeRa.Activity.DL
{
	/// <summary>
	/// Summary description for AvailabilityObject.
	/// </summary>
	public class AvailabilityObject : PrireRel.Calendar.AvailabilityObject, ICalendarEntry
    {
        public AvailabilityObject() : base()
        {
        }
    }
}
