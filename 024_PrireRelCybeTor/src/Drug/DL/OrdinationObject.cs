/*
 * Gives typed access to one ordination record, which is stored as key/value pairs in the inherited
 * Items table; each property casts Items to Hashtable before reading or writing it. The ITEM_
 * constants are both the table keys and, through DatabaseField, the field names, so renaming one
 * changes both. A read unboxes the stored object. An unset key yields null, which a nullable or
 * string property returns as null but a plain int or DateTime property turns into a
 * NullReferenceException. UniqueKey, EntityTag and KeyTags give the DataObject base the
 * ordinationId entry and the "ordination" tag.
 */
using System;
using System.Collections;
using PrireRel.Data;

namespace PrireRel.CybeTor.Drug.DL
{
	public class OrdinationObject : DataObject
	{
    /// <summary>
    /// EntityTag returns this tag as the entity's name; every other constant below is a key in
    /// Items.
    /// </summary>
    public const string XMLTAG_ENTITY = "ordination";
    /// <summary>
    /// Key of the identity entry; Id, UniqueKey and KeyTags all use this one slot.
    /// </summary>
    public const string ITEM_ID = "ordinationId";
    public const string ITEM_ATC_CODE = "aTCCode";
    public const string ITEM_DRUG_ID = "drugId";
    public const string ITEM_DRUG_NAME = "drugName";
    public const string ITEM_PACKAGE_SIZE = "packageSize";
    public const string ITEM_MANUFACTORER = "manufactorer";
    public const string ITEM_DOSAGE_NAME = "dosageName";
    public const string ITEM_DOSAGE_CODE = "dosageCode";
    public const string ITEM_INDICATION_NAME = "indicationName";
    public const string ITEM_INDICATION_CODE = "indicationCode";
    public const string ITEM_DOSIS_DISPENSATION = "dosisDispensation";
    public const string ITEM_NUM_PACKAGES = "numPackages";
    public const string ITEM_NO_SUBSTITUTION = "noSubstitution";
    public const string ITEM_USE_NON_DEFAULT_DURATION = "useNonDefaultDuration";
    public const string ITEM_DURATION_AMOUNT = "durationAmount";
    public const string ITEM_DURATION_UNITS = "durationUnits";
    public const string ITEM_USE_DOSIS_DISPENSING = "useDosisDispensing";
    public const string ITEM_DOSIS_DISPENSING_START = "dosisDispensingStart";
    public const string ITEM_DOSIS_DISPENSING_END = "dosisDispensingEnd";
    public const string ITEM_USE_REPEAT_DISPENSING = "useRepeatDispensing";
    public const string ITEM_REPEAT_DISPENSING_AMOUNT = "repeatDispensingAmount";
    public const string ITEM_REPEAT_DISPENSING_DELAY = "repeatDispensingDelay";
    public const string ITEM_REPEAT_DISPENSING_UNITS = "repeatDispensingUnits";
    public const string ITEM_SEPONATED = "seponated";
    public const string ITEM_PRO_NECESSARE = "proNecessare";
    public const string ITEM_DOCUMENTED_BY = "documentedBy";
    public const string ITEM_DOCUMENTED = "documented";
    public const string ITEM_APPROVED_BY = "approvedBy";
    public const string ITEM_APPROVED = "approved";
    public const string ITEM_PATIENT_ID = "patientId";
    public const string ITEM_DRUG_STRENGTH = "drugStrength";
    public const string ITEM_DRUG_FORM = "drugForm";


    /// <summary>
    /// Non-nullable: reading before a value is stored unboxes null and throws
    /// NullReferenceException. A stored value that is not a boxed int throws InvalidCastException.
    /// </summary>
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

    /// <summary>
    /// String properties return null for an unset key, because casting a null object to string
    /// succeeds.
    /// </summary>
    [DatabaseField(ITEM_ATC_CODE)]
    public string ATCCode
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_ATC_CODE];
      }
      set
      {
        ((Hashtable)Items)[ITEM_ATC_CODE] = value;
      }
    }

    [DatabaseField(ITEM_DRUG_NAME)]
    public string DrugName
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_DRUG_NAME];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DRUG_NAME] = value;
      }
    }

    /// <summary>
    /// DrugId is a plain int like Id, so it must be set before it is read, unlike the nullable
    /// numeric fields further down.
    /// </summary>
    [DatabaseField(ITEM_DRUG_ID)]
    public int DrugId
    {
      get
      {
        return (int)((Hashtable)Items)[ITEM_DRUG_ID];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DRUG_ID] = value;
      }
    }

    /// <summary>
    /// PackageSize is kept as text, not as a number, so no numeric check happens on write.
    /// </summary>
    [DatabaseField(ITEM_PACKAGE_SIZE)]
    public string PackageSize
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_PACKAGE_SIZE];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PACKAGE_SIZE] = value;
      }
    }

    [DatabaseField(ITEM_MANUFACTORER)]
    public string Manufactorer
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_MANUFACTORER];
      }
      set
      {
        ((Hashtable)Items)[ITEM_MANUFACTORER] = value;
      }
    }

    [DatabaseField(ITEM_DOSAGE_NAME)]
    public string DosageName
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_DOSAGE_NAME];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DOSAGE_NAME] = value;
      }
    }

    [DatabaseField(ITEM_DOSAGE_CODE)]
    public string DosageCode
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_DOSAGE_CODE];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DOSAGE_CODE] = value;
      }
    }

    [DatabaseField(ITEM_INDICATION_NAME)]
    public string IndicationName
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_INDICATION_NAME];
      }
      set
      {
        ((Hashtable)Items)[ITEM_INDICATION_NAME] = value;
      }
    }

    [DatabaseField(ITEM_INDICATION_CODE)]
    public string IndicationCode
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_INDICATION_CODE];
      }
      set
      {
        ((Hashtable)Items)[ITEM_INDICATION_CODE] = value;
      }
    }

    /// <summary>
    /// Nullable bool: a missing key reads as null rather than false, so null and false stay
    /// distinct values for callers.
    /// </summary>
    [DatabaseField(ITEM_DOSIS_DISPENSATION)]
    public bool? DosisDispensation
    {
      get
      {
        return (bool?)((Hashtable)Items)[ITEM_DOSIS_DISPENSATION];
      }
      // Assigning null stores a null value under the key instead of removing it, so the key stays
      // in Items and reads back as null.
      set
      {
        ((Hashtable)Items)[ITEM_DOSIS_DISPENSATION] = value;
      }
    }

    /// <summary>
    /// Nullable ints unbox only from a boxed int; a table value of another boxed type, such as
    /// long, throws InvalidCastException.
    /// </summary>
    [DatabaseField(ITEM_NUM_PACKAGES)]
    public int? NumPackages
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_NUM_PACKAGES];
      }
      set
      {
        ((Hashtable)Items)[ITEM_NUM_PACKAGES] = value;
      }
    }

    /// <summary>
    /// NoSubstitution is held as int?, not bool, so it takes a number; a boxed bool in the table
    /// would fail the cast.
    /// </summary>
    [DatabaseField(ITEM_NO_SUBSTITUTION)]
    public int? NoSubstitution
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_NO_SUBSTITUTION];
      }
      set
      {
        ((Hashtable)Items)[ITEM_NO_SUBSTITUTION] = value;
      }
    }

    /// <summary>
    /// UseNonDefaultDuration, DurationAmount and DurationUnits are read and written independently,
    /// and nothing here checks that amount and units are filled in when the flag is true.
    /// </summary>
    [DatabaseField(ITEM_USE_NON_DEFAULT_DURATION)]
    public bool? UseNonDefaultDuration
    {
      get
      {
        return (bool?)((Hashtable)Items)[ITEM_USE_NON_DEFAULT_DURATION];
      }
      set
      {
        ((Hashtable)Items)[ITEM_USE_NON_DEFAULT_DURATION] = value;
      }
    }

    [DatabaseField(ITEM_DURATION_AMOUNT)]
    public int? DurationAmount
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_DURATION_AMOUNT];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DURATION_AMOUNT] = value;
      }
    }

    [DatabaseField(ITEM_DURATION_UNITS)]
    public int? DurationUnits
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_DURATION_UNITS];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DURATION_UNITS] = value;
      }
    }

    /// <summary>
    /// No check ties UseDosisDispensing to the start and end dates, and none requires the start to
    /// come before the end.
    /// </summary>
    [DatabaseField(ITEM_USE_DOSIS_DISPENSING)]
    public bool? UseDosisDispensing
    {
      get
      {
        return (bool?)((Hashtable)Items)[ITEM_USE_DOSIS_DISPENSING];
      }
      set
      {
        ((Hashtable)Items)[ITEM_USE_DOSIS_DISPENSING] = value;
      }
    }

    [DatabaseField(ITEM_DOSIS_DISPENSING_START)]
    public DateTime? DosisDispensingStart
    {
      get
      {
        return (DateTime?)((Hashtable)Items)[ITEM_DOSIS_DISPENSING_START];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DOSIS_DISPENSING_START] = value;
      }
    }

    [DatabaseField(ITEM_DOSIS_DISPENSING_END)]
    public DateTime? DosisDispensingEnd
    {
      get
      {
        return (DateTime?)((Hashtable)Items)[ITEM_DOSIS_DISPENSING_END];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DOSIS_DISPENSING_END] = value;
      }
    }

    /// <summary>
    /// The repeat-dispensing flag, amount, delay and units are likewise four independent entries in
    /// Items.
    /// </summary>
    [DatabaseField(ITEM_USE_REPEAT_DISPENSING)]
    public bool? UseRepeatDispensing
    {
      get
      {
        return (bool?)((Hashtable)Items)[ITEM_USE_REPEAT_DISPENSING];
      }
      set
      {
        ((Hashtable)Items)[ITEM_USE_REPEAT_DISPENSING] = value;
      }
    }

    [DatabaseField(ITEM_REPEAT_DISPENSING_AMOUNT)]
    public int? RepeatDispensingAmount
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_REPEAT_DISPENSING_AMOUNT];
      }
      set
      {
        ((Hashtable)Items)[ITEM_REPEAT_DISPENSING_AMOUNT] = value;
      }
    }

    [DatabaseField(ITEM_REPEAT_DISPENSING_DELAY)]
    public int? RepeatDispensingDelay
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_REPEAT_DISPENSING_DELAY];
      }
      set
      {
        ((Hashtable)Items)[ITEM_REPEAT_DISPENSING_DELAY] = value;
      }
    }

    [DatabaseField(ITEM_REPEAT_DISPENSING_UNITS)]
    public int? RepeatDispensingUnits
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_REPEAT_DISPENSING_UNITS];
      }
      set
      {
        ((Hashtable)Items)[ITEM_REPEAT_DISPENSING_UNITS] = value;
      }
    }

    /// <summary>
    /// Like the other DateTime? fields, an unset key reads as null, while a stored DateTime reads
    /// back unchanged.
    /// </summary>
    [DatabaseField(ITEM_SEPONATED)]
    public DateTime? Seponated
    {
      get
      {
        return (DateTime?)((Hashtable)Items)[ITEM_SEPONATED];
      }
      set
      {
        ((Hashtable)Items)[ITEM_SEPONATED] = value;
      }
    }

    [DatabaseField(ITEM_PRO_NECESSARE)]
    public bool? ProNecessare
    {
      get
      {
        return (bool?)((Hashtable)Items)[ITEM_PRO_NECESSARE];
      }
      set
      {
        ((Hashtable)Items)[ITEM_PRO_NECESSARE] = value;
      }
    }

    /// <summary>
    /// DocumentedBy, Documented and PatientId are non-nullable and throw on read until they are
    /// set. ApprovedBy and Approved are nullable and read as null until set.
    /// </summary>
    [DatabaseField(ITEM_DOCUMENTED_BY)]
    public int DocumentedBy
    {
      get
      {
        return (int)((Hashtable)Items)[ITEM_DOCUMENTED_BY];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DOCUMENTED_BY] = value;
      }
    }

    /// <summary>
    /// Reading needs a boxed DateTime in the table; a null value here, whether from an unset key or
    /// an explicit null, throws NullReferenceException.
    /// </summary>
    [DatabaseField(ITEM_DOCUMENTED)]
    public DateTime Documented
    {
      get
      {
        return (DateTime)((Hashtable)Items)[ITEM_DOCUMENTED];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DOCUMENTED] = value;
      }
    }

    [DatabaseField(ITEM_APPROVED_BY)]
    public int? ApprovedBy
    {
      get
      {
        return (int?)((Hashtable)Items)[ITEM_APPROVED_BY];
      }
      set
      {
        ((Hashtable)Items)[ITEM_APPROVED_BY] = value;
      }
    }

    [DatabaseField(ITEM_APPROVED)]
    public DateTime? Approved
    {
      get
      {
        return (DateTime?)((Hashtable)Items)[ITEM_APPROVED];
      }
      set
      {
        ((Hashtable)Items)[ITEM_APPROVED] = value;
      }
    }

    /// <summary>
    /// PatientId has the same must-set-before-read rule as Id.
    /// </summary>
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

    /// <summary>
    /// DrugStrength and DrugForm are plain strings with the same null-when-unset behavior as
    /// DrugName.
    /// </summary>
    [DatabaseField(ITEM_DRUG_STRENGTH)]
    public string DrugStrength
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_DRUG_STRENGTH];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DRUG_STRENGTH] = value;
      }
    }

    [DatabaseField(ITEM_DRUG_FORM)]
    public string DrugForm
    {
      get
      {
        return (string)((Hashtable)Items)[ITEM_DRUG_FORM];
      }
      set
      {
        ((Hashtable)Items)[ITEM_DRUG_FORM] = value;
      }
    }

    /// <summary>
    /// The getter formats the ordinationId entry with ToString, so an Id of 42 yields "42", and it
    /// throws NullReferenceException if the key was never set. The setter writes the given value
    /// under the same key that Id reads.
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

    /// <summary>
    /// Returns the constant "ordination" tag for this entity.
    /// </summary>
    public override string EntityTag()
    {
      return XMLTAG_ENTITY;
    }

    /// <summary>
    /// A new one-element array is built on each read, so a caller that changes it does not affect
    /// later reads.
    /// </summary>
    public override string[] KeyTags
    {
      get
      {
        return new string[] { ITEM_ID };
      }
    }
  }
}
