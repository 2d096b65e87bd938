/*
 * Partial class that adds prescription-level fields to PrescriptionObject. Each property reads or
 * writes its ITEM_ key in the inherited Items table, indexed here without a Hashtable cast, and
 * each ITEM_ constant is also the property's DatabaseField name.
 */
using System;
using PrireRel.Data;
using static PrireRel.Data.Statics;

namespace PrireRel.CybeTor.Drug.DL
{
  /// <summary>
  /// Prescription record stored in the Items hashtable; Signed, PrescriptionDate and DoctorId
  /// are non-nullable and throw on read if never set.
  /// </summary>
  public partial class PrescriptionObject : DataObject
  {
    public const string ITEM_PRESCRIPTION_NO = "prescriptionNo";
    public const string ITEM_DOCTOR = "doctor";
    public const string ITEM_DOCTOR_ID = "doctorId";
    public const string ITEM_SIGNED = "signed";
    public const string ITEM_SENT = "sent";
    public const string ITEM_PRESCRIPTION_DATE = "prescriptionDate";
    public const string ITEM_REMOVED = "removed";
    public const string ITEM_REMOVED_BY = "removedBy";

    /// <summary>
    /// String entries read as null when unset, because a null object casts to string without error.
    /// </summary>
    [DatabaseField(ITEM_PRESCRIPTION_NO)]
    public string PrescriptionNo
    {
      get
      {
        return (string)Items[ITEM_PRESCRIPTION_NO];
      }
      set
      {
        Items[ITEM_PRESCRIPTION_NO] = value;
      }
    }

    [DatabaseField(ITEM_DOCTOR)]
    public string Doctor
    {
      get
      {
        return (string)Items[ITEM_DOCTOR];
      }
      set
      {
        Items[ITEM_DOCTOR] = value;
      }
    }

    /// <summary>
    /// DoctorId and Doctor are separate entries, and nothing here keeps them consistent with each
    /// other.
    /// </summary>
    [DatabaseField(ITEM_DOCTOR_ID)]
    public int DoctorId
    {
      get
      {
        return (int)Items[ITEM_DOCTOR_ID];
      }
      set
      {
        Items[ITEM_DOCTOR_ID] = value;
      }
    }

    [DatabaseField(ITEM_SIGNED)]
    public DateTime Signed
    {
      get
      {
        return (DateTime)Items[ITEM_SIGNED];
      }
      set
      {
        Items[ITEM_SIGNED] = value;
      }
    }

    /// <summary>
    /// Sent, Removed and RemovedBy are nullable: an unset key or a stored null reads as null, so
    /// callers check HasValue before using the value.
    /// </summary>
    [DatabaseField(ITEM_SENT)]
    public DateTime? Sent
    {
      get
      {
        return (DateTime?)Items[ITEM_SENT];
      }
      // Assigning null keeps the key in Items with a null value rather than removing it.
      set
      {
        Items[ITEM_SENT] = value;
      }
    }

    [DatabaseField(ITEM_PRESCRIPTION_DATE)]
    public DateTime PrescriptionDate
    {
      get
      {
        return (DateTime)Items[ITEM_PRESCRIPTION_DATE];
      }
      set
      {
        Items[ITEM_PRESCRIPTION_DATE] = value;
      }
    }

    [DatabaseField(ITEM_REMOVED)]
    public DateTime? Removed
    {
      get
      {
        return (DateTime?)Items[ITEM_REMOVED];
      }
      set
      {
        Items[ITEM_REMOVED] = value;
      }
    }

    /// <summary>
    /// Reading needs a boxed int in the table; any other boxed numeric type fails the cast with
    /// InvalidCastException.
    /// </summary>
    [DatabaseField(ITEM_REMOVED_BY)]
    public int? RemovedBy
    {
      get
      {
        return (int?)Items[ITEM_REMOVED_BY];
      }
      set
      {
        Items[ITEM_REMOVED_BY] = value;
      }
    }

  }
}
