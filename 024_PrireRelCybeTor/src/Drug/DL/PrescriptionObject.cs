using System;
using System.Collections;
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

    [DatabaseField(ITEM_PRESCRIPTION_NO)]
    public string PrescriptionNo
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_PRESCRIPTION_NO];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PRESCRIPTION_NO] = value;
      }
    }

    [DatabaseField(ITEM_DOCTOR)]
    public string Doctor
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_DOCTOR];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DOCTOR] = value;
      }
    }

    [DatabaseField(ITEM_DOCTOR_ID)]
    public int DoctorId
    {
      get
      {
        return (int)((Hashtable)Items)[ITEM_DOCTOR_ID];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DOCTOR_ID] = value;
      }
    }

    [DatabaseField(ITEM_SIGNED)]
    public DateTime Signed
    {
      get
      {
        return (DateTime)((Hashtable)Items)[ITEM_SIGNED];
      }
      set
      {
        ((Hashtable)Items)[ITEM_SIGNED] = value;
      }
    }

    [DatabaseField(ITEM_SENT)]
    public DateTime? Sent
    {
      get
      {
        return (DateTime?)((Hashtable)Items)[ITEM_SENT];
      }
      set
      {
        ((Hashtable)Items)[ITEM_SENT] = value;
      }
    }

    [DatabaseField(ITEM_PRESCRIPTION_DATE)]
    public DateTime PrescriptionDate
    {
      get
      {
        return (DateTime)((Hashtable)Items)[ITEM_PRESCRIPTION_DATE];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PRESCRIPTION_DATE] = value;
      }
    }

    /// <summary>
    /// Removed and RemovedBy are nullable; null means the prescription has not been removed.
    /// </summary>
    [DatabaseField(ITEM_REMOVED)]
    public DateTime? Removed
    {
      get
      {
        return (DateTime?)((Hashtable)Items)[ITEM_REMOVED];
      }
      set
      {
        ((Hashtable)Items)[ITEM_REMOVED] = value;
      }
    }

    [DatabaseField(ITEM_REMOVED_BY)]
    public int? RemovedBy
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_REMOVED_BY];
      }
      set
      {
        ((Hashtable)Items)[ITEM_REMOVED_BY] = value;
      }
    }

  }
}
