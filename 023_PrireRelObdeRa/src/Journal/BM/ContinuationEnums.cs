using System;
using System.ComponentModel;
using System.Reflection;

namespace PrireRel.ObdeRa.Journal.BM
{
  /// <summary>
  /// Kind of a continuation note; stored as the intervention class (see
  /// ContinuationItem.continuationTypeToInterventionId). The description is the text shown.
  /// </summary>
  public enum enumContinuationType
  {
    [Description("Administrativt notat")] AdministrativeNote,
    [Description("Barnets bog")] ChildsBook,
    [Description("Samtale")] Consultation,
    [Description("Fysisk undersøgelse")] PhysicalExamination,
    [Description("Vejledning")] Guidance,
    [Description("Hjemmebesøg")] HomeVisit,
    [Description("Notat")] Note,
    [Description("Lægeundersøgelse")] MedicalExamination,
    [Description("Telefonkontakt")] PhoneContact,
    [Description("Åbent hus")] OpenHouse,
    [Description("Mødregruppe")] MothersGroup,
    [Description("Ergoterapeutisk notat")] OccupationalNote,
    [Description("Diætistnotat")] DietitianNote,
    [Description("Besøgspakke")] Besoegspakke,
    [Description("Konsultation")] Konsultation,
    [Description("Netværksmøde")] NetworkMeeting,
    [Description("Marte Meo")] MarteMeo,
    [Description("Rutinestøtte")] RoutineSupport,
    [Description("Resumé")] Summary,
    [Description("Generelt samtykke")] GeneralConsent,
    [Description("Individuelt samtykke")] IndividualConsent,
    [Description("Observation")] Observation,
    [Description("Forældreløsning")] ParentSolution,
    [Description("Aktivitet")] Activity,
    [Description("Klassenotat")] ClassNote
  }

  /// <summary>
  /// Who wrote a continuation note; stored as the diagnosis class (see
  /// ContinuationItem.continuationCategoryToDiagnoseId).
  /// </summary>
  public enum enumContinuationCategory
  {
    [Description("Læge")] Doctor,
    [Description("Sundhedspleje")] Healthcare,
    [Description("Fysioterapeut")] PhysicalTherapist,
    [Description("Administration")] Administration,
    [Description("Ergoterapeut")] OccupationalTherapist,
    [Description("Diætist")] Dietician,
    [Description("Samtykke")] Consent,
    [Description("Samtykke BVL")] ConsentBVL,
    [Description("Aktivitet")] Activity
  }

  /// <summary>
  /// The kind of record a continuation note is written for.
  /// </summary>
  public enum enumContinuationUsageMode
  {
    Unknown,
    Child,
    Parent,
    Group,
    Class,
    Institution,
    Activity,
    All
  }

  public static class EnumDescriptionExtensions
  {
    /// <summary>
    /// The text of the value's Description attribute, or its name where it has none.
    /// </summary>
    public static string GetDescription(this Enum value)
    {
      FieldInfo field = value.GetType().GetField(value.ToString());
      if (field != null)
      {
        DescriptionAttribute attribute = (DescriptionAttribute)Attribute.GetCustomAttribute(field, typeof(DescriptionAttribute));
        if (attribute != null)
          return attribute.Description;
      }
      return value.ToString();
    }
  }
}
