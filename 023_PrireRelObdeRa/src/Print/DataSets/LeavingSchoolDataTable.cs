/*
 * Builds a one-table data set that holds a leaving-school health conversation record as strings
 * for printing. The constructor sets up the columns first. It adds two documentation columns, then
 * adds columns generated from the properties of LeavingSchoolSchemaDataObject. It then swaps the
 * Grade column for two per-grade flag columns, and swaps each section's NoAnswerReason column for
 * a NoComments flag and a NotDiscussed flag. Populate turns one data object into one row,
 * converting values through FormatHelper. It writes cells by column name, so every name it uses
 * must match a column the constructor left in place.
 */
using System.Data;

using PrireRel.ObdeRa.Child.BM.LeavingSchoolSchema;

namespace PrireRel.ObdeRa.Print.DataSets
{
  public class LeavingSchoolDataTable : DataTable
  {
    /// <summary>
    /// The base constructor gives the table the name "LeavingSchool".
    /// </summary>
    public LeavingSchoolDataTable() : base("LeavingSchool")
    {
      Columns.Add("Documented", typeof(string));
      Columns.Add("DocumentedBy", typeof(string));
      // The columns for ExaminationDate and for each section field that Populate fills come from
      // this property scan, so renaming a schema property also renames its column.
      FormatHelper.AddColumnsByProperties(this, typeof(LeavingSchoolSchemaDataObject));
      // DataColumnCollection.Remove(string) throws ArgumentException when no column has that name,
      // so this relies on the property scan above having produced a Grade column.
      Columns.Remove("Grade");
      Columns.Add("EighthGrade", typeof(string));
      Columns.Add("NinthGrade", typeof(string));
      // Each prefix must match a schema property named prefix plus "NoAnswerReason", or the
      // removal inside the helper throws.
      FixNoAnswerReasonEnumColumns("PhysicalWellBeing");
      FixNoAnswerReasonEnumColumns("Sleep");
      FixNoAnswerReasonEnumColumns("Diet");
      FixNoAnswerReasonEnumColumns("WellBeing");
      FixNoAnswerReasonEnumColumns("SexualBehaviour");
      FixNoAnswerReasonEnumColumns("Addictions");
      FixNoAnswerReasonEnumColumns("MentalHealth");
    }

    /// <summary>
    /// Replaces one enum column with two string flag columns. For example, "Sleep" removes
    /// SleepNoAnswerReason and adds SleepNoComments and SleepNotDiscussed.
    /// </summary>
    private void FixNoAnswerReasonEnumColumns(string prefix)
    {
      Columns.Remove(prefix + "NoAnswerReason");
      Columns.Add(prefix + "NoComments", typeof(string));
      Columns.Add(prefix + "NotDiscussed", typeof(string));
    }

    /// <summary>
    /// Produces FormatHelper's string for true only when the reason is NoComments. A null reason or
    /// NotDiscussed produces the string for false.
    /// </summary>
    private string GetNoCommmentString(LeavingSchoolSchemaDataObject.NoAnswerReasons? answer)
    {
      return FormatHelper.GetString(answer.HasValue && answer == LeavingSchoolSchemaDataObject.NoAnswerReasons.NoComments);
    }

    /// <summary>
    /// Mirrors GetNoCommmentString for the NotDiscussed value, so null or NoComments gives the
    /// string for false.
    /// </summary>
    private string GetNotDiscussedString(LeavingSchoolSchemaDataObject.NoAnswerReasons? answer)
    {
      return FormatHelper.GetString(answer.HasValue && answer == LeavingSchoolSchemaDataObject.NoAnswerReasons.NotDiscussed);
    }

    /// <summary>
    /// Appends one row per call, so calling it twice gives two rows. A null data object adds
    /// nothing and leaves the table unchanged.
    /// </summary>
    public void Populate(LeavingSchoolSchemaDataObject dataObject)
    {
      if (dataObject != null)
      {
        // NewRow returns a row with this table's columns that does not belong to the table until
        // it is passed to Rows.Add below.
        DataRow row = NewRow();
        row["Documented"] = FormatHelper.GetString(dataObject.Documented);
        // The documenting person is rendered as dentist initials rather than through the generic
        // GetString path.
        row["DocumentedBy"] = FormatHelper.GetDentistInitials(dataObject.DocumentedBy);

        row["ExaminationDate"] = FormatHelper.GetString(dataObject.ExaminationDate);
        // The single Grade value is split into two flags. If Grade is neither EighthGrade nor
        // NinthGrade, both cells get the string for false.
        row["EighthGrade"] = FormatHelper.GetString(dataObject.Grade == LeavingSchoolSchemaDataObject.Grades.EighthGrade);
        row["NinthGrade"] = FormatHelper.GetString(dataObject.Grade == LeavingSchoolSchemaDataObject.Grades.NinthGrade);

        // Both flags of a section come from the same nullable reason, so at most one of them is
        // true. For example, a SleepNoAnswerReason of NotDiscussed gives false for SleepNoComments
        // and true for SleepNotDiscussed.
        row["PhysicalWellBeingNoComments"] = GetNoCommmentString(dataObject.PhysicalWellBeingNoAnswerReason);
        row["PhysicalWellBeingNotDiscussed"] = GetNotDiscussedString(dataObject.PhysicalWellBeingNoAnswerReason);
        row["PhysicalWellBeingHeadache"] = FormatHelper.GetString(dataObject.PhysicalWellBeingHeadache);
        row["PhysicalWellBeingSkin"] = FormatHelper.GetString(dataObject.PhysicalWellBeingSkin);
        row["PhysicalWellBeingPeriod"] = FormatHelper.GetString(dataObject.PhysicalWellBeingPeriod);
        row["PhysicalWellBeingStomack"] = FormatHelper.GetString(dataObject.PhysicalWellBeingStomack);
        row["PhysicalWellBeingPuperty"] = FormatHelper.GetString(dataObject.PhysicalWellBeingPuperty);
        row["PhysicalWellBeingOther"] = FormatHelper.GetString(dataObject.PhysicalWellBeingOther);
        row["PhysicalWellBeingComments"] = FormatHelper.GetString(dataObject.PhysicalWellBeingComments);
        row["PhysicalWellBeingReferred"] = FormatHelper.GetString(dataObject.PhysicalWellBeingReferred);

        // The Sleep, Diet, WellBeing, SexualBehaviour, Addictions and MentalHealth blocks follow
        // the same pattern as the PhysicalWellBeing block. Each has a reason pair first, then one
        // cell per schema property with the same prefix.
        row["SleepNoComments"] = GetNoCommmentString(dataObject.SleepNoAnswerReason);
        row["SleepNotDiscussed"] = GetNotDiscussedString(dataObject.SleepNoAnswerReason);
        row["SleepNotRested"] = FormatHelper.GetString(dataObject.SleepNotRested);
        row["SleepTired"] = FormatHelper.GetString(dataObject.SleepTired); 
        row["SleepOther"] = FormatHelper.GetString(dataObject.SleepOther);
        row["SleepComments"] = FormatHelper.GetString(dataObject.SleepComments);
        row["SleepReferred"] = FormatHelper.GetString(dataObject.SleepReferred);

        row["DietNoComments"] = GetNoCommmentString(dataObject.DietNoAnswerReason);
        row["DietNotDiscussed"] = GetNotDiscussedString(dataObject.DietNoAnswerReason);
        row["DietSkipsMeals"] = FormatHelper.GetString(dataObject.DietSkipsMeals);
        row["DietWeightChange"] = FormatHelper.GetString(dataObject.DietWeightChange);
        row["DietInactivity"] = FormatHelper.GetString(dataObject.DietInactivity);
        row["DietUnhealthy"] = FormatHelper.GetString(dataObject.DietUnhealthy);
        row["DietEatingDisorder"] = FormatHelper.GetString(dataObject.DietEatingDisorder);
        row["DietExcessiveExercise"] = FormatHelper.GetString(dataObject.DietExcessiveExercise);
        row["DietOther"] = FormatHelper.GetString(dataObject.DietOther);
        row["DietComments"] = FormatHelper.GetString(dataObject.DietComments);
        row["DietReferred"] = FormatHelper.GetString(dataObject.DietReferred);
        row["DietBodyImage"] = FormatHelper.GetString(dataObject.DietBodyImage);

        row["WellBeingNoComments"] = GetNoCommmentString(dataObject.WellBeingNoAnswerReason);
        row["WellBeingNotDiscussed"] = GetNotDiscussedString(dataObject.WellBeingNoAnswerReason);
        row["WellBeingHome"] = FormatHelper.GetString(dataObject.WellBeingHome);
        row["WellBeingComparedToOthers"] = FormatHelper.GetString(dataObject.WellBeingComparedToOthers);
        row["WellBeingSchool"] = FormatHelper.GetString(dataObject.WellBeingSchool);
        row["WellBeingOther"] = FormatHelper.GetString(dataObject.WellBeingOther);
        row["WellBeingComments"] = FormatHelper.GetString(dataObject.WellBeingComments);
        row["WellBeingReferred"] = FormatHelper.GetString(dataObject.WellBeingReferred);
        row["WellBeingExposedToViolence"] = FormatHelper.GetString(dataObject.WellBeingExposedToViolence);
        row["WellBeingPerformsViolence"] = FormatHelper.GetString(dataObject.WellBeingPerformsViolence);

        row["SexualBehaviourNoComments"] = GetNoCommmentString(dataObject.SexualBehaviourNoAnswerReason);
        row["SexualBehaviourNotDiscussed"] = GetNotDiscussedString(dataObject.SexualBehaviourNoAnswerReason);
        row["SexualBehaviourNoKnowledge"] = FormatHelper.GetString(dataObject.SexualBehaviourNoKnowledge);
        row["SexualBehaviourPressure"] = FormatHelper.GetString(dataObject.SexualBehaviourPressure);
        row["SexualBehaviourRiskBehaviour"] = FormatHelper.GetString(dataObject.SexualBehaviourRiskBehaviour);
        row["SexualBehaviourOther"] = FormatHelper.GetString(dataObject.SexualBehaviourOther);
        row["SexualBehaviourComments"] = FormatHelper.GetString(dataObject.SexualBehaviourComments);
        row["SexualBehaviourReferred"] = FormatHelper.GetString(dataObject.SexualBehaviourReferred);
        row["SexualBehaviourPerformsPressure"] = FormatHelper.GetString(dataObject.SexualBehaviourPerformsPressure);

        row["AddictionsNoComments"] = GetNoCommmentString(dataObject.AddictionsNoAnswerReason);
        row["AddictionsNotDiscussed"] = GetNotDiscussedString(dataObject.AddictionsNoAnswerReason);
        row["AddictionsTobacco"] = FormatHelper.GetString(dataObject.AddictionsTobacco);
        row["AddictionsAlcohol"] = FormatHelper.GetString(dataObject.AddictionsAlcohol);
        row["AddictionsOtherDrugs"] = FormatHelper.GetString(dataObject.AddictionsOtherDrugs);
        row["AddictionsComments"] = FormatHelper.GetString(dataObject.AddictionsComments);
        row["AddictionsReferred"] = FormatHelper.GetString(dataObject.AddictionsReferred);

        row["MentalHealthNoComments"] = GetNoCommmentString(dataObject.MentalHealthNoAnswerReason);
        row["MentalHealthNotDiscussed"] = GetNotDiscussedString(dataObject.MentalHealthNoAnswerReason);
        row["MentalHealthBehaviouralProblems"] = FormatHelper.GetString(dataObject.MentalHealthBehaviouralProblems);
        row["MentalHealthStress"] = FormatHelper.GetString(dataObject.MentalHealthStress);
        row["MentalHealthVulnerability"] = FormatHelper.GetString(dataObject.MentalHealthVulnerability);
        row["MentalHealthLife"] = FormatHelper.GetString(dataObject.MentalHealthLife);
        row["MentalHealthMentalDisease"] = FormatHelper.GetString(dataObject.MentalHealthMentalDisease);
        row["MentalHealthDepressiveThoughts"] = FormatHelper.GetString(dataObject.MentalHealthDepressiveThoughts);
        row["MentalHealthAnxiety"] = FormatHelper.GetString(dataObject.MentalHealthAnxiety);
        row["MentalHealthOther"] = FormatHelper.GetString(dataObject.MentalHealthOther);
        row["MentalHealthComments"] = FormatHelper.GetString(dataObject.MentalHealthComments);
        row["MentalHealthReferred"] = FormatHelper.GetString(dataObject.MentalHealthReferred);
        row["MentalHealthBully"] = FormatHelper.GetString(dataObject.MentalHealthBully);
        row["MentalHealthNobodyToTalkTo"] = FormatHelper.GetString(dataObject.MentalHealthNobodyToTalkTo);
        row["MentalHealthHarmSelf"] = FormatHelper.GetString(dataObject.MentalHealthHarmSelf);

        // The row joins the table only here. If any cell assignment above throws, for example
        // because a column name is absent, no partly filled row is added.
        Rows.Add(row);
      }
    }
  }
}
