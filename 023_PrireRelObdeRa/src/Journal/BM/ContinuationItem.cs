/*
 * Represents one continuation line and converts it to and from a JournalEntryObject. Category maps
 * to a diagnosis class id and type maps to an intervention class id through paired switch tables.
 * Reading an entry with setFromJournalEntryObject also keeps that entry, which the business
 * manager later uses for status changes. Ids not in the tables map to null, which is how
 * non-continuation entries are recognised.
 */
using log4net;
using System;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.Journal.BM
{
  public class ContinuationItem
  {
    private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

    /// <summary>
    /// Set only by setFromJournalEntryObject; it is null for items built in code, such as those
    /// passed to add.
    /// </summary>
    JournalEntryObject _instanceJEO;
    string _text;
    string _richtext;
    PersonObject _creator;
    DateTime _date;
    /// <summary>
    /// These defaults stay in place when an entry's ids are not in the tables, and for new items
    /// whose type or category is never set.
    /// </summary>
    enumContinuationType _continuationType = enumContinuationType.AdministrativeNote;
    enumContinuationCategory _continuationCategory = enumContinuationCategory.Administration;


    /// <summary>
    /// A new item has no text, creator or stored entry, and holds the default type and category.
    /// </summary>
    public ContinuationItem()
    { 
    }

    public string Text
    {
      get
      {
        return _text;
      }
      set
      {
        _text = value;
      }
    }

    public string RichText
    {
      get
      {
        return _richtext;
      }
      set
      {
        _richtext = value;
      }
    }

    public PersonObject Creator
    {
      get
      {
        return _creator;
      }
      set
      {
        _creator = value;
      }
    }

    public enumContinuationType ContinuationType
    {
      get
      {
        return _continuationType;
      }
      set
      {
        _continuationType = value;
      }
    }

    public enumContinuationCategory ContinuationCategory
    {
      get
      {
        return _continuationCategory;
      }
      set
      {
        _continuationCategory = value;
      }
    }

    /// <summary>
    /// Gets its text from the GetDescription extension on the enum value, through CategoryToText.
    /// </summary>
    public String ContinuationCategoryAsString
    {
      get
      {
        return CategoryToText(_continuationCategory);
      }
    }

    public String ContinuationTypeAsString
    {
      get
      {
        return TypeToText(_continuationType);
      }
    }

    /// <summary>
    /// Filled from the entry's documented diagnosis date when an entry is read;
    /// getAsJournalEntryObject does not write it back.
    /// </summary>
    public DateTime Date
    {
      get
      {
        return _date;
      }
      set
      {
        _date = value;
      }
    }




    /// <summary>
    /// Builds a new entry to store. Both class ids come from the tables, both locations are fixed
    /// to 313, and the current user is recorded as documenter of the diagnosis and the
    /// intervention. Status dates are not set here.
    /// </summary>
    internal JournalEntryObject getAsJournalEntryObject()
    {
      JournalEntryObject jeo = new JournalEntryObject();
      jeo.DiagnosisClassId = continuationCategoryToDiagnoseId(this.ContinuationCategory);
      jeo.DiagnosisLocation = 313;
      jeo.DiagnosisStatusDocumentedBy = TMCUser.UserId;
      jeo.InterventionClassId = continuationTypeToInterventionId(this.ContinuationType);
      jeo.InterventionLocation = 313;
      jeo.InterventionStatusDocumentedBy = TMCUser.UserId;
      // Only the two consent categories start with intervention status SUGGESTED; for other
      // categories it is left unset.
      if (this.ContinuationCategory == enumContinuationCategory.Consent
          || this.ContinuationCategory == enumContinuationCategory.ConsentBVL)
      {
        jeo.InterventionStatusClassId = InterventionStatus.SUGGESTED.SKSCode;
      }
      // Only the plain Text goes into Note; RichText and Creator are not carried into the entry.
      jeo.Note = this.Text;


      return jeo;
    }

    internal JournalEntryObject getInstanceJeo()
    {
      return this._instanceJEO;
    }

    public bool isContinuationJeo(JournalEntryObject jeo)
    {
      // Continuation entries are recognised by their diagnosis class alone; the intervention class
      // is not checked.
      return diagnoseIdToContinuationCategory(jeo.DiagnosisClassId) != null;
    }

    public void setFromJournalEntryObject(JournalEntryObject jeo)
    {
      // Ids that are not in the tables leave the current category and type unchanged rather than
      // clearing them.
      enumContinuationCategory? category = diagnoseIdToContinuationCategory(jeo.DiagnosisClassId);
      if(category != null)
      {
        this.ContinuationCategory = category.Value;
      }

      enumContinuationType? type = interventionIdToContinuationType(jeo.InterventionClassId);
      if (type != null)
      {
        this.ContinuationType = type.Value;
      }

      // Creator is looked up by the diagnosis documenter id through the person data manager, and
      // the result is cast to PersonObject.
      this.Creator = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(jeo.DiagnosisStatusDocumentedBy.ToString());
      // The entry must carry a documented diagnosis date, since Value is read without a check.
      this.Date = jeo.DiagnosisStatusDocumented.Value;
      this.Text = jeo.Note;

      // Kept so SetDiagnoseStatus, SetInterventionStatus and update can act on the stored entry.
      this._instanceJEO = jeo;

    }

    /// <summary>
    /// The nine categories map one-to-one to diagnosis ids, and diagnoseIdToContinuationCategory is
    /// the exact inverse. For example, Consent gives "TMSQ007", which maps back to Consent. A value
    /// outside these cases returns null.
    /// </summary>
    public static string continuationCategoryToDiagnoseId(enumContinuationCategory category)
    {
      switch (category)
      {
        case enumContinuationCategory.Doctor: return "TMSQ001";
        case enumContinuationCategory.Healthcare: return "TMSQ002";
        case enumContinuationCategory.PhysicalTherapist: return "TMSQ003";
        case enumContinuationCategory.Administration: return "TMSQ004";
        case enumContinuationCategory.OccupationalTherapist: return "TMSQ005";
        case enumContinuationCategory.Dietician: return "TMSQ006";
        case enumContinuationCategory.Consent: return "TMSQ007";
        case enumContinuationCategory.ConsentBVL: return "TMSQ008";
        case enumContinuationCategory.Activity: return "TMSQ009";
      }
      return null;
    }
    /// <summary>
    /// Returns null for any id not in the table, including null, because a switch on a null string
    /// matches no case.
    /// </summary>
    public static enumContinuationCategory? diagnoseIdToContinuationCategory(string klassId)
    {
      switch (klassId)
      {
        case "TMSQ001": return enumContinuationCategory.Doctor;
        case "TMSQ002": return enumContinuationCategory.Healthcare;
        case "TMSQ003": return enumContinuationCategory.PhysicalTherapist;
        case "TMSQ004": return enumContinuationCategory.Administration;
        case "TMSQ005": return enumContinuationCategory.OccupationalTherapist;
        case "TMSQ006": return enumContinuationCategory.Dietician;
        case "TMSQ007": return enumContinuationCategory.Consent;
        case "TMSQ008": return enumContinuationCategory.ConsentBVL;
        case "TMSQ009": return enumContinuationCategory.Activity;
      }
      return null;
    }

    /// <summary>
    /// Each of the 25 types maps to its own intervention id, and interventionIdToContinuationType
    /// reverses the mapping. For example, Observation gives "TMSR022" and back, which IsObservation
    /// relies on.
    /// </summary>
    public static String continuationTypeToInterventionId(enumContinuationType continuationType)
    {
      switch (continuationType)
      {
        case enumContinuationType.AdministrativeNote: return "TMSR001";
        case enumContinuationType.ChildsBook: return "TMSR002";
        case enumContinuationType.Consultation: return "TMSR003";
        case enumContinuationType.PhysicalExamination: return "TMSR004";
        case enumContinuationType.Guidance: return "TMSR005";
        case enumContinuationType.HomeVisit: return "TMSR006";
        case enumContinuationType.Note: return "TMSR007";
        case enumContinuationType.MedicalExamination: return "TMSR008";
        case enumContinuationType.PhoneContact: return "TMSR009";
        case enumContinuationType.OpenHouse: return "TMSR010";
        case enumContinuationType.MothersGroup: return "TMSR011";
        case enumContinuationType.OccupationalNote: return "TMSR012";
        case enumContinuationType.DietitianNote: return "TMSR013";
        case enumContinuationType.Besoegspakke: return "TMSR014";
        case enumContinuationType.Konsultation: return "TMSR015";
        case enumContinuationType.NetworkMeeting: return "TMSR016";
        case enumContinuationType.MarteMeo: return "TMSR017";
        case enumContinuationType.RoutineSupport: return "TMSR018";
        case enumContinuationType.Summary: return "TMSR019";
        case enumContinuationType.GeneralConsent: return "TMSR020";
        case enumContinuationType.IndividualConsent: return "TMSR021"; 
        case enumContinuationType.Observation: return "TMSR022";
        case enumContinuationType.ParentSolution: return "TMSR023";
        case enumContinuationType.Activity: return "TMSR024";
        case enumContinuationType.ClassNote: return "TMSR025";
      }
      return null;
    }

    /// <summary>
    /// Unknown or null ids return null, so setFromJournalEntryObject keeps the item's current type.
    /// </summary>
    public static enumContinuationType? interventionIdToContinuationType(string klassId)
    {
      switch (klassId)
      {
        case "TMSR001":return enumContinuationType.AdministrativeNote;
        case "TMSR002": return enumContinuationType.ChildsBook;
        case "TMSR003": return enumContinuationType.Consultation;
        case "TMSR004": return enumContinuationType.PhysicalExamination;
        case "TMSR005": return enumContinuationType.Guidance;
        case "TMSR006": return enumContinuationType.HomeVisit;
        case "TMSR007": return enumContinuationType.Note;
        case "TMSR008": return enumContinuationType.MedicalExamination;
        case "TMSR009": return enumContinuationType.PhoneContact;
        case "TMSR010": return enumContinuationType.OpenHouse;
        case "TMSR011": return enumContinuationType.MothersGroup;
        case "TMSR012": return enumContinuationType.OccupationalNote;
        case "TMSR013": return enumContinuationType.DietitianNote;
        case "TMSR014": return enumContinuationType.Besoegspakke;
        case "TMSR015": return enumContinuationType.Konsultation;
        case "TMSR016": return enumContinuationType.NetworkMeeting;
        case "TMSR017": return enumContinuationType.MarteMeo;
        case "TMSR018": return enumContinuationType.RoutineSupport;
        case "TMSR019": return enumContinuationType.Summary;
        case "TMSR020": return enumContinuationType.GeneralConsent;
        case "TMSR021": return enumContinuationType.IndividualConsent;
        case "TMSR022": return enumContinuationType.Observation ;
        case "TMSR023": return enumContinuationType.ParentSolution;
        case "TMSR024": return enumContinuationType.Activity;
        case "TMSR025": return enumContinuationType.ClassNote;
      }
      return null;
    }

    /// <summary>
    /// Used by ContinuationCategoryAsString; being static, it lets callers label a category without
    /// an item.
    /// </summary>
    public static String CategoryToText(enumContinuationCategory cat)
    {
      return cat.GetDescription();
    }
    /// <summary>
    /// Used by ContinuationTypeAsString in the same way for types.
    /// </summary>
    public static String TypeToText(enumContinuationType typ)
    {
      return typ.GetDescription();
    }
  }
}
