/*
 * Turns one 4-6 month visit record into an export row, together with its child and the mother's
 * and father's welfare journal records. It builds two forms: a flat positional string from
 * genSchemaLine and a labelled CsvRowData from genSchemaCsv. Both forms are assembled from the
 * same eleven sections in the same order, and each section has a text method and a Csv twin that
 * read the same fields. Any of the four inputs may be null, and every section still emits its full
 * set of entries, so later fields keep their positions. genHeader is a separate prefix that
 * genSchemaLine does not include. All methods rely on the shared helpers separator, handleBool and
 * GetDentistInitials.
 */
using systemIO = global::System.IO;
using systemText = global::System.Text;
using systemRuntimeInteropServices = global::System.Runtime.InteropServices;
using systemReflection = global::System.Reflection;
using systemDiagnosticsCodeAnalysis = global::System.Diagnostics.CodeAnalysis;
namespace PrireRel.ObdeRa.Export
{
  #pragma warning disable 1591
  /// <summary>
  /// Declares no fields of its own, so every method works only from its arguments and the shared
  /// helpers, and one instance can produce any number of rows.
  /// </summary>
  public class levemaaned4_6Schema : ExportSchema {
    /// <summary>
    /// Constant "2", written first by genHeader; changing it changes every header this schema
    /// produces.
    /// </summary>
    public static string SchemaVersion
    {
      get
      {
        return "2";
      }
    }
    public static string SchemaTitel
    {
      get
      {
        return "4-6 levemåned";
      }
    }
    /// <summary>
    /// Constant "4", written second by genHeader, after SchemaVersion.
    /// </summary>
    public static string ObdeRaId
    {
      get
      {
        return "4";
      }
    }
    /// <summary>
    /// Concatenates the section strings in a fixed order, and that order is the column layout of
    /// the text line, so moving or dropping an Append call shifts every later field; the header
    /// prefix from genHeader must be added by the caller.
    /// </summary>
    public string genSchemaLine(PrireRel.ObdeRa.Child.DL.ChildObject c, PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs, PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject journalSchemaParentWelfareMotherSchemaDataObjectC1, PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema.ParentWelfareFatherJournalSchemaDataObject journalSchemaParentWelfareFatherSchemaDataObjectC1) {
      systemText.StringBuilder sb = new systemText.StringBuilder("");
      sb.Append(this.genBesoegsDatoAndLogin(fs));
      sb.Append(this.genTilstede(fs));
      // The only section that reads the child object, and the only one that queries the data
      // manager.
      sb.Append(this.genTidSted(c));
      sb.Append(this.genSidenSidst(fs));
      sb.Append(this.genUndersoegelserOgObservationer(fs));
      sb.Append(this.genBarnetsErnaeringOgSpisning(fs));
      // The mother and father sections take their own journal objects rather than fs; either can
      // be null independently of the visit record.
      sb.Append(this.generateMotherMentalCondition(journalSchemaParentWelfareMotherSchemaDataObjectC1));
      sb.Append(this.generateFatherMentalCondition(journalSchemaParentWelfareFatherSchemaDataObjectC1));
      sb.Append(this.genForaeldre_barnKontaktOgSamspil(fs));
      sb.Append(this.genBarnetsSignalerOgReaktioner(fs));
      sb.Append(this.genSundhedsplejerskensKontaktMedBarnet(fs));
      return sb.ToString();
    }
    /// <summary>
    /// Labelled counterpart of genSchemaLine that merges each section's CsvRowData with AddMultiple
    /// in the same section order, so the two exports list values in matching sequence.
    /// </summary>
    public CsvRowData genSchemaCsv(PrireRel.ObdeRa.Child.DL.ChildObject c, PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs, PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject journalSchemaParentWelfareMotherSchemaDataObjectC1, PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema.ParentWelfareFatherJournalSchemaDataObject journalSchemaParentWelfareFatherSchemaDataObjectC1) {
      CsvRowData schemaRow = new CsvRowData();
      schemaRow.AddMultiple(this.genBesoegsDatoAndLoginCsv(fs));
      schemaRow.AddMultiple(this.genTilstedeCsv(fs));
      schemaRow.AddMultiple(this.genTidStedCsv(c));
      schemaRow.AddMultiple(this.genSidenSidstCsv(fs));
      schemaRow.AddMultiple(this.genUndersoegelserOgObservationerCsv(fs));
      schemaRow.AddMultiple(this.genBarnetsErnaeringOgSpisningCsv(fs));
      schemaRow.AddMultiple(this.generateMotherMentalConditionCsv(journalSchemaParentWelfareMotherSchemaDataObjectC1));
      schemaRow.AddMultiple(this.generateFatherMentalConditionCsv(journalSchemaParentWelfareFatherSchemaDataObjectC1));
      schemaRow.AddMultiple(this.genForaeldre_barnKontaktOgSamspilCsv(fs));
      schemaRow.AddMultiple(this.genBarnetsSignalerOgReaktionerCsv(fs));
      schemaRow.AddMultiple(this.genSundhedsplejerskensKontaktMedBarnetCsv(fs));
      return schemaRow;
    }
    /// <summary>
    /// Produces SchemaVersion, separator, ObdeRaId, separator; with a separator of ";" the result
    /// is "2;4;". The static properties are read directly, while separator comes from the instance.
    /// </summary>
    public string genHeader()
    {
      return "" + SchemaVersion + this.separator + ObdeRaId + this.separator;
    }
    /// <summary>
    /// Emits two separator-terminated fields: the visit date formatted ddMMyyyy (two-digit day,
    /// two-digit month, four-digit year, no delimiters) and the GetDentistInitials result for the
    /// string form of DocumentedBy.
    /// </summary>
    public string genBesoegsDatoAndLogin(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      string gen = "";
      if (fs != null) {
        gen += fs.Documented.ToString("ddMMyyyy") + this.separator;
        gen += this.GetDentistInitials(fs.DocumentedBy.ToString()) + this.separator;
      }
      else {
        gen += this.separator;
        gen += this.separator;
      }
      return gen;
    }

    /// <summary>
    /// Same two values as genBesoegsDatoAndLogin under the labels Dato and Login; a null record
    /// gives empty strings here instead of bare separators.
    /// </summary>
    public CsvRowData genBesoegsDatoAndLoginCsv(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      var row = new CsvRowData();
      row.AddValue("Dato", fs == null ? string.Empty : fs.Documented.ToString("ddMMyyyy"));
      row.AddValue("Login", fs == null ? string.Empty : this.GetDentistInitials(fs.DocumentedBy.ToString()));
      return row;
    }
    /// <summary>
    /// Three presence flags (mother, father, others), each turned to text by handleBool and
    /// concatenated with no explicit separator, so any delimiting between these entries depends on
    /// what handleBool returns.
    /// </summary>
    public string genTilstede(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      string gen = "";
      if(fs != null)
      {
        gen += this.handleBool(fs.TilstedeVedVisitationMor);
        gen += this.handleBool(fs.TilstedeVedVisitationFar);
        gen += this.handleBool(fs.TilstedeVedVisitationAndre);
      }
      else
      {
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
      }
      return gen;
    }

    /// <summary>
    /// Passes fs?.Property, which is null when fs is null, so handleBool receives a nullable value
    /// here instead of the explicit false used in genTilstede; the CSV output for a missing record
    /// therefore depends on how handleBool treats null.
    /// </summary>
    public CsvRowData genTilstedeCsv(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("mor", this.handleBool(fs?.TilstedeVedVisitationMor));
      csvRowData.AddValue("far", this.handleBool(fs?.TilstedeVedVisitationFar));
      csvRowData.AddValue("andre", this.handleBool(fs?.TilstedeVedVisitationAndre));

      return csvRowData;
    }
    public string genTidSted(PrireRel.ObdeRa.Child.DL.ChildObject c)
    {
      // Looks up the child's details by the string form of ChildId only when c is non-null. The
      // cast throws if the returned object is not a ChildDetailsObject, while a null result stays
      // null and leaves the county field empty.
      var childDetails = c == null ? null : (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
      string gen = "";
      if(c != null)
      {
        // A null Cpr leaves this field empty, but its separator is still written, so the county
        // field stays second.
        if(c.Cpr != null)
        {
          gen += c.Cpr;
        }
        gen += this.separator;
        // HomeCountyCode is nullable and is written only when a details record exists and the code
        // has a value; for example, a code of 7 yields "7" followed by the separator.
        if(childDetails != null && childDetails.HomeCountyCode.HasValue)
        {
          gen += childDetails.HomeCountyCode;
        }
        gen += this.separator;
      }
      else
      {
        gen += this.separator;
        gen += this.separator;
      }
      return gen;
    }

    /// <summary>
    /// Repeats genTidSted's lookup, so running both exports costs two data manager calls per child.
    /// A missing details record or code becomes an empty string, while Cpr is passed as c?.Cpr,
    /// which is null when either c or its Cpr is null.
    /// </summary>
    public CsvRowData genTidStedCsv(PrireRel.ObdeRa.Child.DL.ChildObject c)
    {
      var childDetails = c == null ? null : (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("Cpr", c?.Cpr);
      csvRowData.AddValue("Barnets", childDetails?.HomeCountyCode?.ToString() ?? string.Empty);

      return csvRowData;
    }
    /// <summary>
    /// One entry only; if fields are added here, the null branch needs the same number of entries.
    /// </summary>
    public string genSidenSidst(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      string gen = "";
      if(fs != null)
      {
        gen += this.handleBool(fs.SidenSidstIngenBemaerkninger);
      }
      else
      {
        gen += this.handleBool(false);
      }
      return gen;
    }

    public CsvRowData genSidenSidstCsv(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("Siden sidst", this.handleBool(fs?.SidenSidstIngenBemaerkninger));
        return csvRowData;
    }
    /// <summary>
    /// Two flags, no remarks and then referred; the null branch writes the same two entries in the
    /// same places.
    /// </summary>
    public string genUndersoegelserOgObservationer(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      string gen = "";
      if(fs != null)
      {
        gen += this.handleBool(fs.UsOgObs_IngenBemaerkninger);
        gen += this.handleBool(fs.UsOgObs_Henvist);
      }
      else
      {
        gen += this.handleBool(false);
        gen += this.handleBool(false);
      }
      return gen;
    }

    public CsvRowData genUndersoegelserOgObservationerCsv(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("Undersøgelser og observationer", this.handleBool(fs?.UsOgObs_IngenBemaerkninger));
      csvRowData.AddValue("henvist", this.handleBool(fs?.UsOgObs_Henvist));

      return csvRowData;
    }
    /// <summary>
    /// Four flags in the order no remarks, feeding problems, other, referred; the Csv twin lists
    /// them in the same order so the two exports line up.
    /// </summary>
    public string genBarnetsErnaeringOgSpisning(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      string gen = "";
      if(fs != null)
      {
        gen += this.handleBool(fs.ErnaeringOgSpisning_IngenBemaerkninger);
        gen += this.handleBool(fs.ErnaeringOgSpisning_ProblemerMedSpisning);
        gen += this.handleBool(fs.ErnaeringOgSpisning_Andet);
        gen += this.handleBool(fs.ErnaeringOgSpisning_Henvist);
      }
      else
      {
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
      }
      return gen;
    }

    public CsvRowData genBarnetsErnaeringOgSpisningCsv(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("BaernetsErnaeringOgSpisning", this.handleBool(fs?.ErnaeringOgSpisning_IngenBemaerkninger));
      csvRowData.AddValue("Problemer med spisning", this.handleBool(fs?.ErnaeringOgSpisning_ProblemerMedSpisning));
      csvRowData.AddValue("Andet", this.handleBool(fs?.ErnaeringOgSpisning_Andet));
      csvRowData.AddValue("Henvist", this.handleBool(fs?.ErnaeringOgSpisning_Henvist));

      return csvRowData;
    }
    /// <summary>
    /// Seven flags read from the mother's welfare journal, not the visit record. The null branch
    /// writes seven handleBool(false) entries, so the father section starts at the same position
    /// either way.
    /// </summary>
    public string generateMotherMentalCondition(PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject fs)
    {
      string gen = "";
      if(fs != null)
      {
        gen += this.handleBool(fs.MotherMentalConditionNoComments);
        gen += this.handleBool(fs.MotherMentalConditionSad);
        gen += this.handleBool(fs.MotherMentalConditionAnxiety);
        gen += this.handleBool(fs.MotherMentalConditionSleep);
        gen += this.handleBool(fs.MotherMentalConditionTroublefree);
        gen += this.handleBool(fs.MotherMentalConditionOther);
        gen += this.handleBool(fs.MotherMentalConditionReferred);
      }
      else
      {
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
      }
      return gen;
    }

    /// <summary>
    /// Labels such as Ked af det/trist, Angst, Andet and Henvist recur in the father section; the
    /// leading space in the first label is part of its text.
    /// </summary>
    public CsvRowData generateMotherMentalConditionCsv(PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema.ParentWelfareMotherJournalSchemaDataObject fs)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue(" Mors psykiske tilstand", this.handleBool(fs?.MotherMentalConditionNoComments));
      csvRowData.AddValue("Ked af det/trist", this.handleBool(fs?.MotherMentalConditionSad));
      csvRowData.AddValue("Angst", this.handleBool(fs?.MotherMentalConditionAnxiety));
      csvRowData.AddValue("Søvnproblemer", this.handleBool(fs?.MotherMentalConditionSleep));
      csvRowData.AddValue("Problemløs", this.handleBool(fs?.MotherMentalConditionTroublefree));
      csvRowData.AddValue("Andet", this.handleBool(fs?.MotherMentalConditionOther));
      csvRowData.AddValue("Henvist", this.handleBool(fs?.MotherMentalConditionReferred));
      return csvRowData;
    }
    /// <summary>
    /// Mirror of the mother section over the father's journal, with the same seven flags in the
    /// same order and the same seven-entry null fallback.
    /// </summary>
    public string generateFatherMentalCondition(PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema.ParentWelfareFatherJournalSchemaDataObject es)
    {
      string gen = "";
      if(es != null)
      {
        gen += this.handleBool(es.FatherMentalConditionNoComments);
        gen += this.handleBool(es.FatherMentalConditionSad);
        gen += this.handleBool(es.FatherMentalConditionAnxiety);
        gen += this.handleBool(es.FatherMentalConditionSleep);
        gen += this.handleBool(es.FatherMentalConditionTroublefree);
        gen += this.handleBool(es.FatherMentalConditionOther);
        gen += this.handleBool(es.FatherMentalConditionReferred);
      }
      else
      {
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
      }
      return gen;
    }

    /// <summary>
    /// Uses the same labels as the mother section apart from the first one.
    /// </summary>
    public CsvRowData generateFatherMentalConditionCsv(PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema.ParentWelfareFatherJournalSchemaDataObject es)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("Fars psykiske tilstand", this.handleBool(es?.FatherMentalConditionNoComments));
      csvRowData.AddValue("Ked af det/trist", this.handleBool(es?.FatherMentalConditionSad));
      csvRowData.AddValue("Angst", this.handleBool(es?.FatherMentalConditionAnxiety));
      csvRowData.AddValue("Søvnproblemer", this.handleBool(es?.FatherMentalConditionSleep));
      csvRowData.AddValue("Problemløs", this.handleBool(es?.FatherMentalConditionTroublefree));
      csvRowData.AddValue("Andet", this.handleBool(es?.FatherMentalConditionOther));
      csvRowData.AddValue("Henvist", this.handleBool(es?.FatherMentalConditionReferred));
      return csvRowData;
    }
    /// <summary>
    /// Seven parent-child contact flags; the null-branch count must stay equal to the non-null
    /// branch, or every later field in the line shifts.
    /// </summary>
    public string genForaeldre_barnKontaktOgSamspil(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      string gen = "";
      if(fs != null)
      {
        gen += this.handleBool(fs.KontaktOgSamspil_IngenBemaerkninger);
        gen += this.handleBool(fs.KontaktOgSamspil_BarnetsPasningOgPleje);
        gen += this.handleBool(fs.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov);
        gen += this.handleBool(fs.KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov);
        gen += this.handleBool(fs.KontaktOgSamspil_SoeskendesReaktioner);
        gen += this.handleBool(fs.KontaktOgSamspil_Andet);
        gen += this.handleBool(fs.KontaktOgSamspil_Henvist);
      }
      else
      {
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
      }
      return gen;
    }

    /// <summary>
    /// The first label carries the section name, while its value is the no-remarks flag; the
    /// remaining labels name individual concerns.
    /// </summary>
    public CsvRowData genForaeldre_barnKontaktOgSamspilCsv(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("Forældre-barn kontakt og samspil", this.handleBool(fs?.KontaktOgSamspil_IngenBemaerkninger));
      csvRowData.AddValue("Barnets pasning og pleje", this.handleBool(fs?.KontaktOgSamspil_BarnetsPasningOgPleje));
      csvRowData.AddValue("Afpasning af aktiviteter efter barnets behov", this.handleBool(fs?.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov));
      csvRowData.AddValue("Forståelse og handling på barnets signaler og følelsesmæssige behov", this.handleBool(fs?.KontaktOgSamspil_SignalerOgFoelelsesMaessigeBehov));
      csvRowData.AddValue("Forståelse og handling på søskendes reaktioner", this.handleBool(fs?.KontaktOgSamspil_SoeskendesReaktioner));
      csvRowData.AddValue("Andet", this.handleBool(fs?.KontaktOgSamspil_Andet));
      csvRowData.AddValue("Henvist", this.handleBool(fs?.KontaktOgSamspil_Henvist));

      return csvRowData;
    }
    /// <summary>
    /// Largest section at nine flags, ending with Andet and Henvist like the others; the null
    /// branch writes nine handleBool(false) entries.
    /// </summary>
    public string genBarnetsSignalerOgReaktioner(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      string gen = "";
      if(fs != null)
      {
        gen += this.handleBool(fs.SignalerOgReaktioner_IngenBemaerkninger);
        gen += this.handleBool(fs.SignalerOgReaktioner_Doegnrytme);
        gen += this.handleBool(fs.SignalerOgReaktioner_Soevn);
        gen += this.handleBool(fs.SignalerOgReaktioner_UroGraad);
        gen += this.handleBool(fs.SignalerOgReaktioner_Pirrelig);
        gen += this.handleBool(fs.SignalerOgReaktioner_Trist);
        gen += this.handleBool(fs.SignalerOgReaktioner_DifferentieringForaeldreAndre);
        gen += this.handleBool(fs.SignalerOgReaktioner_Andet);
        gen += this.handleBool(fs.SignalerOgReaktioner_Henvist);
      }
      else
      {
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
        gen += this.handleBool(false);
      }
      return gen;
    }

    /// <summary>
    /// Two labels begin with a space, which is kept as part of the label text.
    /// </summary>
    public CsvRowData genBarnetsSignalerOgReaktionerCsv(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("Barnets signaler og reaktioner", this.handleBool(fs?.SignalerOgReaktioner_IngenBemaerkninger));
      csvRowData.AddValue("Døgnrytme", this.handleBool(fs?.SignalerOgReaktioner_Doegnrytme));
      csvRowData.AddValue("Søvn", this.handleBool(fs?.SignalerOgReaktioner_Soevn));
      csvRowData.AddValue(" Uro/gråd", this.handleBool(fs?.SignalerOgReaktioner_UroGraad));
      csvRowData.AddValue("Pirrelig", this.handleBool(fs?.SignalerOgReaktioner_Pirrelig));
      csvRowData.AddValue("Trist", this.handleBool(fs?.SignalerOgReaktioner_Trist));
      csvRowData.AddValue(" Begyndende differentiering mellem forældrene og andre personer", this.handleBool(fs?.SignalerOgReaktioner_DifferentieringForaeldreAndre));
      csvRowData.AddValue("Andet", this.handleBool(fs?.SignalerOgReaktioner_Andet));
      csvRowData.AddValue("Henvist", this.handleBool(fs?.SignalerOgReaktioner_Henvist));

      return csvRowData;
    }
    /// <summary>
    /// Last section of the text line: two flags, no remarks and referred, with a two-entry fallback
    /// for a null record.
    /// </summary>
    public string genSundhedsplejerskensKontaktMedBarnet(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      string gen = "";
      if(fs != null)
      {
        gen += this.handleBool(fs.KontaktMedBarnet_IngenBemaerkninger);
        gen += this.handleBool(fs.KontaktMedBarnet_Henvist);
      }
      else
      {
        gen += this.handleBool(false);
        gen += this.handleBool(false);
      }
      return gen;
    }

    /// <summary>
    /// Last CsvRowData merged by genSchemaCsv, under the labels KontaktMedBarnet and Henvist.
    /// </summary>
    public CsvRowData genSundhedsplejerskensKontaktMedBarnetCsv(PrireRel.ObdeRa.Child.BM.FourToSixMonthVisitSchema.JournalSchemaFourToSixMonthVisitDataObject fs)
    {
      var csvRowData = new CsvRowData();
      csvRowData.AddValue("KontaktMedBarnet", this.handleBool(fs?.KontaktMedBarnet_IngenBemaerkninger));
      csvRowData.AddValue("Henvist", this.handleBool(fs?.KontaktMedBarnet_Henvist));

      return csvRowData;
    }
  }
  #pragma warning restore 1591
}
