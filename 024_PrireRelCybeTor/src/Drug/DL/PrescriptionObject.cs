using System;
using System.Collections;
using PrireRel.Data;
using PrireRel.Data.Statics;

namespace PrireRel.CybeTor.Drug.DL
{
  /// <summary>
  /// Prescription record stored in the Items hashtable; Signed, PrescriptionDate, PharmacyId and
  /// DoctorId are non-nullable and throw on read if never set.
  /// </summary>
  public class PrescriptionObject : DataObject
  {
    public const string XMLTAG_ENTITY = "prescription";
    public const string ITEM_ID = "prescriptionId";
    public const string ITEM_PATIENT_ID = "patientId";
    public const string ITEM_PRESCRIPTION_NO = "prescriptionNo";
    public const string ITEM_DOCTOR = "doctor";
    public const string ITEM_DOCTOR_ID = "doctorId";
    public const string ITEM_SIGNED = "signed";
    public const string ITEM_SENT = "sent";
    public const string ITEM_PRESCRIPTION_DATE = "prescriptionDate";
    public const string ITEM_PHARMACY_ID = "pharmacyId";
    public const string ITEM_PRINTED = "printed";
    public const string ITEM_REMOVED = "removed";
    public const string ITEM_REMOVED_BY = "removedBy";

    /// <summary>
    /// The getter throws if no id is set. The setter stores a string under the id item, which the
    /// int Id getter cannot then cast.
    /// </summary>
    public override string UniqueKey
    {
      get
      {
        return ((Hashtable)Items)[ITEM_ID].ToString();
      }
      set
      {
        ((Hashtable)Items)[ITEM_ID] = value;
      }
    }

    [DatabaseField(ITEM_ID)]
    public int Id
    {
      get
      {
        return (int)((Hashtable)Items)[ITEM_ID];
      }
      set
      {
        ((Hashtable)Items)[ITEM_ID] = value;
      }
    }

    [DatabaseField(ITEM_PATIENT_ID)]
    public int PatientId
    {
      get
      {
        return (int)((Hashtable)Items)[ITEM_PATIENT_ID];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PATIENT_ID] = value;
      }
    }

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

    [DatabaseField(ITEM_PHARMACY_ID)]
    public int PharmacyId
    {
      get
      {
        return (int)((Hashtable)Items)[ITEM_PHARMACY_ID];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PHARMACY_ID] = value;
      }
    }

    [DatabaseField(ITEM_PRINTED)]
    public DateTime? Printed
    {
      get
      {
        return (DateTime?)((Hashtable)Items)[ITEM_PRINTED];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PRINTED] = value;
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

    public override string EntityTag()
    {
      return XMLTAG_ENTITY;
    }

    public override string[] KeyTags
    {
      get { return new string[] { ITEM_ID }; }
    }
  }
}
