/*
 * Selects bookings whose startTime falls in a whole-day range. The two-date constructor widens the
 * dates to full days, IsIncluded tests each object's startTime against them, and SetCriteriaValues
 * copies the same bounds into a criteria object under BookingCriteria's interval keys.
 */
using System;
using PrireRel.Data.Filters;

namespace PrireRel.General
{
  public class BookingDateIntervalFilter : DataFilter
  {
    public DateTime _StartDate;
    public DateTime _EndDate;

    public BookingDateIntervalFilter()
    {
    }

    public override void SetCriteriaValues(ref PrireRel.Data.DataObject Criteria)
    {
      Criteria.SetItem(BookingCriteria.ITEM_INTERVAL_START, _StartDate);
      Criteria.SetItem(BookingCriteria.ITEM_INTERVAL_END, _EndDate);
    }

    public BookingDateIntervalFilter(DateTime StartDate, DateTime EndDate)
    {
      // The time of day is thrown away. For example, a start of 5 Mar 14:30 becomes 5 Mar
      // 00:00:00, and an end of 7 Mar 09:00 becomes 7 Mar 23:59:59.
      StartDate = DateTime.Parse(
        StartDate.Year.ToString() + "-" +
        StartDate.Month.ToString() + "-" +
        StartDate.Day.ToString() + "T" +
        "00:00:00");
      EndDate = DateTime.Parse(
        EndDate.Year.ToString() + "-" +
        EndDate.Month.ToString() + "-" +
        EndDate.Day.ToString() + "T" +
        "23:59:59");

      _StartDate = StartDate;
      _EndDate = EndDate;
    }

    public override bool IsIncluded(PrireRel.Data.DataObject DataObj)
    {
      BookingObject c = null;
      c = (BookingObject)DataObj;
      DateTime Start = DateTime.MinValue;
      Start = Convert.ToDateTime(DataObj.GetItemDateTime("startTime"));

      // Both bounds are inclusive. With the parameterless constructor both dates stay at
      // DateTime.MinValue, so only a startTime equal to MinValue passes.
      if (Start >= _StartDate && Start <= _EndDate)
        return true;

      return false;
    }
  }
}
