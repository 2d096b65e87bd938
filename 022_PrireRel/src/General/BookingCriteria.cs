/*
 * Holds booking search parameters (interval start, interval end and clinic id) as entries in the
 * inherited Items store. Each property is tagged with the database field name it also uses as its
 * key.
 */
using System;
using PrireRel.Data;

namespace PrireRel.General
{
  public class BookingCriteria : BookingObject
  {
    public DateTime _IntervalStart;
    public DateTime _IntervalEnd;

    /// <summary>
    /// These keys are shared: BookingDateIntervalFilter writes the interval through SetItem under
    /// the same names that these properties read.
    /// </summary>
    public const string ITEM_INTERVAL_START = "intervalStart";
    public const string ITEM_INTERVAL_END = "intervalEnd";
    public const string ITEM_CLINIC_ID = "clinicId";

    public BookingCriteria()
    {
    }

    [DatabaseFieldAttribute(ITEM_INTERVAL_START)]
    public DateTime IntervalStart
    {
      get { return (DateTime)Items[ITEM_INTERVAL_START]; }
      set { Items[ITEM_INTERVAL_START] = value; }
    }

    [DatabaseFieldAttribute(ITEM_INTERVAL_END)]
    public DateTime IntervalEnd
    {
      get { return (DateTime)Items[ITEM_INTERVAL_END]; }
      set { Items[ITEM_INTERVAL_END] = value; }
    }

    [DatabaseFieldAttribute(ITEM_CLINIC_ID)]
    public int ClinicId
    {
      get { return (int)Items[ITEM_CLINIC_ID]; }
      set { Items[ITEM_CLINIC_ID] = value; }
    }
  }
}
