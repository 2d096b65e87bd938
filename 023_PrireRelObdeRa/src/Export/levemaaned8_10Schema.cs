/*
 * Builds one export record for an 8–10 month visit out of a child, the visit journal and the
 * mother's and father's welfare journals, in two parallel forms: a delimited text line from
 * genSchemaLine and labelled CSV cells from genSchemaCsv. Both entry points call the section
 * helpers in the same fixed order, and each section has a string variant and a Csv variant, so a
 * field added to one must be added to the other in the same place. genHeader is a separate call;
 * genSchemaLine does not include it. The string variants return a fixed count of fields even when
 * a journal or the child object is null.
 */
using System.Text;

using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM.EightToTenMonthVisitSchema;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;

namespace PrireRel.ObdeRa.Export
{
    /// <summary>
    /// Export schema for the 8–10 month visit. It inherits separator and the handleBool and
    /// GetDentistInitials helpers from ExportSchema.
    /// </summary>
    public class levemaaned8_10Schema : ExportSchema
    {
       
        /// <summary>
        /// SchemaVersion and ObdeRaId are written at the start of every line by genHeader.
        /// </summary>
        public static string SchemaVersion { get {return "2"; } }
        public static string SchemaTitel { get { return "8-10 levemåned"; } }
        public static string ObdeRaId { get { return "4"; } }

        /// <summary>
        /// Concatenates the section strings with no separator added between them, so each helper
        /// must delimit its own fields. The Append order is the field order of the line: moving a
        /// call shifts every later field.
        /// </summary>
        public string genSchemaLine(ChildObject c,
                                    JournalSchemaEightToTenMonthVisitDataObject es,
            ParentWelfareMotherJournalSchemaDataObject journalSchemaParentWelfareMotherSchemaDataObjectD1,
            ParentWelfareFatherJournalSchemaDataObject journalSchemaParentWelfareFatherSchemaDataObjectD1)
        {
            StringBuilder sb = new StringBuilder("");

            sb.Append(genBesoegsDatoAndLogin(es));
            sb.Append(genTilstede(es));
            sb.Append(genTidSted(c));
            sb.Append(genSidenSidst(es));
            sb.Append(genUndersoegelserOgObservationer(es));
            sb.Append(genBarnetsErnaeringOgSpisning(es));
            // The mother's and father's mental-condition sections come from their own journal
            // objects and sit between the nutrition and parent-child contact sections, matching
            // the order in genSchemaCsv.
            sb.Append(generateMotherMentalCondition(journalSchemaParentWelfareMotherSchemaDataObjectD1));
            sb.Append(generateFatherMentalCondition(journalSchemaParentWelfareFatherSchemaDataObjectD1));
            sb.Append(genForaeldre_barnKontaktOgSamspil(es));
            sb.Append(genBarnetsSignalerOgReaktioner(es));
            sb.Append(genSundhedsplejerskensKontaktMedBarnet(es));
           
            return sb.ToString();
        }

        /// <summary>
        /// Mirrors genSchemaLine section by section, merging each section's CsvRowData with
        /// AddMultiple so that the column order matches the text line's field order. Labels such as
        /// "Andet" and "Henvist" appear in several sections.
        /// </summary>
        public CsvRowData genSchemaCsv(ChildObject c,
                                    JournalSchemaEightToTenMonthVisitDataObject es,
            ParentWelfareMotherJournalSchemaDataObject journalSchemaParentWelfareMotherSchemaDataObjectD1,
            ParentWelfareFatherJournalSchemaDataObject journalSchemaParentWelfareFatherSchemaDataObjectD1)
        {
                CsvRowData data = new CsvRowData();

                data.AddMultiple(genBesoegsDatoAndLoginCsv(es));
                data.AddMultiple(genTilstedeCsv(es));
                data.AddMultiple(genTidStedCsv(c));
                data.AddMultiple(genSidenSidstCsv(es));
                data.AddMultiple(genUndersoegelserOgObservationerCsv(es));
                data.AddMultiple(genBarnetsErnaeringOgSpisningCsv(es));
                data.AddMultiple(generateMotherMentalConditionCsv(journalSchemaParentWelfareMotherSchemaDataObjectD1));
                data.AddMultiple(generateFatherMentalConditionCsv(journalSchemaParentWelfareFatherSchemaDataObjectD1));
                data.AddMultiple(genForaeldre_barnKontaktOgSamspilCsv(es));
                data.AddMultiple(genBarnetsSignalerOgReaktionerCsv(es));
                data.AddMultiple(genSundhedsplejerskensKontaktMedBarnetCsv(es));

                return data;
        }

        /// <summary>
        /// With SchemaVersion "2" and ObdeRaId "4" this yields "2", separator, "4", separator. A
        /// caller places it ahead of the genSchemaLine output.
        /// </summary>
        public string genHeader()
        {
            return "" + SchemaVersion + separator + ObdeRaId + separator;
        }

        /// <summary>
        /// Writes two fields, the visit date and the initials derived from DocumentedBy, each ended
        /// by separator.
        /// </summary>
        public string genBesoegsDatoAndLogin(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                // "ddMMyyyy" gives eight digits (two-digit day, two-digit month, four-digit year)
                // with no separators inside the field.
                sb += es.Documented.ToString("ddMMyyyy") + separator;
                sb += GetDentistInitials(es.DocumentedBy.ToString()) + separator;

            }
            else
            {
                // With no journal, two bare separators keep the date and login fields in place but
                // empty.
                sb += separator + separator;
            }
            return sb;
        }

        /// <summary>
        /// CSV counterpart of genBesoegsDatoAndLogin, using string.Empty for both cells when es is
        /// null instead of throwing on the property access.
        /// </summary>
        public CsvRowData genBesoegsDatoAndLoginCsv(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            CsvRowData data = new CsvRowData();

            data.AddValue("Dato", es == null ? string.Empty : es.Documented.ToString("ddMMyyyy"));
            data.AddValue("login", es == null ? string.Empty : GetDentistInitials(es.DocumentedBy.ToString()));

            return data;
        }

        /// <summary>
        /// Three presence flags in the order mother, father, others. A null journal writes three
        /// handleBool(false) values, so the field count stays the same.
        /// </summary>
        public string genTilstede(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.TilstedeVedVisitationMor);
                sb += handleBool(es.TilstedeVedVisitationFar);
                sb += handleBool(es.TilstedeVedVisitationAndre);
            }
            else
            {
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
            }

            return sb;
        }

        /// <summary>
        /// With es null, each es?.… argument is null rather than false, so a missing journal here
        /// gives whatever handleBool returns for null. That output may differ from the false values
        /// the text variant writes.
        /// </summary>
        public CsvRowData genTilstedeCsv(JournalSchemaEightToTenMonthVisitDataObject es)
        {
                CsvRowData data = new CsvRowData();

                data.AddValue("mor", handleBool(es?.TilstedeVedVisitationMor));
                data.AddValue("far", handleBool(es?.TilstedeVedVisitationFar));
                data.AddValue("andre", handleBool(es?.TilstedeVedVisitationAndre));

                return data;
        }

        /// <summary>
        /// Writes the child's CPR and the home county code from the looked-up child details, each
        /// ended by separator. A null Cpr or a missing county code leaves that field empty but
        /// still delimited.
        /// </summary>
        public string genTidSted(ChildObject c)
        {
            // Child details are fetched by the ChildId string only when c is not null. The result
            // is cast and may be null, so it is read only through ?. below.
            PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject cd = c == null ? null :
                (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            string sb = "";
            if (c != null)
            {
                if (c.Cpr != null)
                {
                    sb += c.Cpr;
                }
                sb += separator;
                if (cd?.HomeCountyCode != null)
                {
                    sb += cd.HomeCountyCode;
                }
                sb += separator;
            }
            else
            {
                // A null child still yields two empty fields so that later sections keep their
                // positions.
                sb += separator;
                sb += separator;
            }

            return sb;
        }

        /// <summary>
        /// Repeats the same details lookup as genTidSted. The county code goes through ToString,
        /// and a null at any step becomes string.Empty.
        /// </summary>
        public CsvRowData genTidStedCsv(ChildObject c)
        {
            PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject cd = c == null ? null :
                (PrireRel.ObdeRa.ChildDetails.DL.ChildDetailsObject)PrireRel.ObdeRa.Data.DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            
            CsvRowData data = new CsvRowData();

                data.AddValue("CPR", c?.Cpr ?? string.Empty);
                data.AddValue("Kommune nr", cd?.HomeCountyCode?.ToString() ?? string.Empty);

                return data;
        }

        /// <summary>
        /// A single flag for the "since last time" section. A null journal writes false.
        /// </summary>
        public string genSidenSidst(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.SidenSidst_IngenBemaerkninger );
            }
            else
            {
                sb += handleBool(false);
            }

            return sb;
        }

        public CsvRowData genSidenSidstCsv(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            CsvRowData data = new CsvRowData();

            data.AddValue("Siden sidst", handleBool(es?.SidenSidst_IngenBemaerkninger));

            return data;
        }

        /// <summary>
        /// Two flags: no remarks, then referred. A null journal writes two false values.
        /// </summary>
        public string genUndersoegelserOgObservationer(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.UsOgObs_IngenBemaerkninger);
                sb += handleBool(es.UsOgObs_Henvist);
            }
            else
            {
                sb += handleBool(false);
                sb += handleBool(false);
            }

            return sb;
        }

        public CsvRowData genUndersoegelserOgObservationerCsv(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            CsvRowData data = new CsvRowData();

            data.AddValue("Undersøgelser og observationer", handleBool(es?.UsOgObs_IngenBemaerkninger));
            data.AddValue("henvist", handleBool(es?.UsOgObs_Henvist));

            return data;
        }

        /// <summary>
        /// Six nutrition flags in this order: no remarks, eating problems, not drinking from a cup,
        /// not using a spoon, other, referred. The null branch writes six false values to match.
        /// </summary>
        public string genBarnetsErnaeringOgSpisning(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.ErnaeringOgSpisning_IngenBemaerkninger);
                sb += handleBool(es.ErnaeringOgSpisning_ProblemerMedSpisningen);
                sb += handleBool(es.ErnaeringOgSpisning_DrikkerIkkeAfKop);
                sb += handleBool(es.NutritionNotUsingSpoon);
                sb += handleBool(es.ErnaeringOgSpisning_Andet);
                sb += handleBool(es.ErnaeringOgSpisning_Henvist);
            }
            else
            {
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
            }

            return sb;
        }

        /// <summary>
        /// The labels are added in the same order as the six flags in
        /// genBarnetsErnaeringOgSpisning, so the columns line up with the text fields.
        /// </summary>
        public CsvRowData genBarnetsErnaeringOgSpisningCsv(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            CsvRowData data = new CsvRowData();

            data.AddValue("BaernetsErnaering og spisning", handleBool(es?.ErnaeringOgSpisning_IngenBemaerkninger));
            data.AddValue("Udelukkende modermælk", handleBool(es?.ErnaeringOgSpisning_ProblemerMedSpisningen));
            data.AddValue("Drikker ikke af kop", handleBool(es?.ErnaeringOgSpisning_DrikkerIkkeAfKop));
            data.AddValue("Spiser ikke af ske", handleBool(es?.NutritionNotUsingSpoon));
            data.AddValue("Andet", handleBool(es?.ErnaeringOgSpisning_Andet));
            data.AddValue("Henvist", handleBool(es?.ErnaeringOgSpisning_Henvist));

            return data;
        }

        /// <summary>
        /// Seven flags from the mother's welfare journal: no comments, sad, anxiety, sleep,
        /// trouble-free, other, referred. A null journal writes seven false values.
        /// </summary>
        public string generateMotherMentalCondition(ParentWelfareMotherJournalSchemaDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.MotherMentalConditionNoComments);
                sb += handleBool(es.MotherMentalConditionSad);
                sb += handleBool(es.MotherMentalConditionAnxiety);
                sb += handleBool(es.MotherMentalConditionSleep);
                sb += handleBool(es.MotherMentalConditionTroublefree);
                sb += handleBool(es.MotherMentalConditionOther);
                sb += handleBool(es.MotherMentalConditionReferred);
            }
            else
            {
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
            }

            return sb;
        }

        /// <summary>
        /// CSV counterpart of generateMotherMentalCondition, with its seven labels in the same
        /// order as the text fields.
        /// </summary>
        public CsvRowData generateMotherMentalConditionCsv(ParentWelfareMotherJournalSchemaDataObject fs)
        {
        CsvRowData data = new CsvRowData();

            data.AddValue(" Mors psykiske tilstand", handleBool(fs?.MotherMentalConditionNoComments));
            data.AddValue("Ked af det/trist", handleBool(fs?.MotherMentalConditionSad));
            data.AddValue("Angst", handleBool(fs?.MotherMentalConditionAnxiety));
            data.AddValue("Søvnproblemer", handleBool(fs?.MotherMentalConditionSleep));
            data.AddValue("Problemløs", handleBool(fs?.MotherMentalConditionTroublefree));
            data.AddValue("Andet", handleBool(fs?.MotherMentalConditionOther));
            data.AddValue("Henvist", handleBool(fs?.MotherMentalConditionReferred));

            return data;
        }

        /// <summary>
        /// The same seven-flag layout as the mother's section, read from the father's welfare
        /// journal.
        /// </summary>
        public string generateFatherMentalCondition(ParentWelfareFatherJournalSchemaDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.FatherMentalConditionNoComments);
                sb += handleBool(es.FatherMentalConditionSad);
                sb += handleBool(es.FatherMentalConditionAnxiety);
                sb += handleBool(es.FatherMentalConditionSleep);
                sb += handleBool(es.FatherMentalConditionTroublefree);
                sb += handleBool(es.FatherMentalConditionOther);
                sb += handleBool(es.FatherMentalConditionReferred);
            }
            else
            {
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
            }

            return sb;
        }

        /// <summary>
        /// CSV counterpart of generateFatherMentalCondition. Its labels after the first match the
        /// mother's section.
        /// </summary>
        public CsvRowData generateFatherMentalConditionCsv(ParentWelfareFatherJournalSchemaDataObject es)
        {
            CsvRowData data = new CsvRowData();

            data.AddValue("Fars psykiske tilstand", handleBool(es?.FatherMentalConditionNoComments));
            data.AddValue("Ked af det/trist", handleBool(es?.FatherMentalConditionSad));
            data.AddValue("Angst", handleBool(es?.FatherMentalConditionAnxiety));
            data.AddValue("Søvnproblemer", handleBool(es?.FatherMentalConditionSleep));
            data.AddValue("Problemløs", handleBool(es?.FatherMentalConditionTroublefree));
            data.AddValue("Andet", handleBool(es?.FatherMentalConditionOther));
            data.AddValue("Henvist", handleBool(es?.FatherMentalConditionReferred));

            return data;
        }

        /// <summary>
        /// Eight parent-child contact flags. The sixth is read from a SignalerOgReaktioner_
        /// property, and the CSV variant reads the same property at the same position. A null
        /// journal writes eight false values.
        /// </summary>
        public string genForaeldre_barnKontaktOgSamspil(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.KontaktOgSamspil_IngenBemaerkninger);
                sb += handleBool(es.KontaktOgSamspil_BarnetsPasningOgPleje);
                sb += handleBool(es.KontaktOgSamspil_AktiviteterEfterBarnetsBehov);
                sb += handleBool(es.KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov);
                sb += handleBool(es.KontaktOgSamspil_SoeskendesReaktioner);
                sb += handleBool(es.SignalerOgReaktioner_DifferentieringForaeldreAndre);
                sb += handleBool(es.KontaktOgSamspil_Andet);
                sb += handleBool(es.KontaktOgSamspil_Henvist);
            }
            else
            {
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
            }

            return sb;
        }

        /// <summary>
        /// The labels follow the eight flags of genForaeldre_barnKontaktOgSamspil in order,
        /// including the SignalerOgReaktioner_ property at position six.
        /// </summary>
        public CsvRowData genForaeldre_barnKontaktOgSamspilCsv(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            CsvRowData data = new CsvRowData();

            data.AddValue("Forældre-barn kontakt og samspil", handleBool(es?.KontaktOgSamspil_IngenBemaerkninger));
            data.AddValue("Barnets pasning og pleje", handleBool(es?.KontaktOgSamspil_BarnetsPasningOgPleje));
            data.AddValue("Afpasning af aktiviteter efter barnets behov", handleBool(es?.KontaktOgSamspil_AktiviteterEfterBarnetsBehov));
            data.AddValue("Forståelse og handling på barnets signaler og følelsesmæssige behov", handleBool(es?.KontaktOgSamspil_SignalerOgFoelelsesmaessigeBehov));
            data.AddValue("Forståelse og handling på søskendes reaktioner", handleBool(es?.KontaktOgSamspil_SoeskendesReaktioner));
            data.AddValue("Forældre/barn samspil, differentiering mellem forældre og andre personer", handleBool(es?.SignalerOgReaktioner_DifferentieringForaeldreAndre));
            data.AddValue("Andet", handleBool(es?.KontaktOgSamspil_Andet));
            data.AddValue("Henvist", handleBool(es?.KontaktOgSamspil_Henvist));

            return data;
        }

        /// <summary>
        /// Eight flags for the child's signals and reactions: no remarks, daily rhythm, sleep,
        /// restlessness/crying, irritable, sad, other, referred. The null branch matches with eight
        /// false values.
        /// </summary>
        public string genBarnetsSignalerOgReaktioner(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.SignalerOgReaktioner_IngenBemaerkninger);
                sb += handleBool(es.SignalerOgReaktioner_Doegnrytme);
                sb += handleBool(es.SignalerOgReaktioner_Soevn);
                sb += handleBool(es.SignalerOgReaktioner_UroGraad);
                sb += handleBool(es.SignalerOgReaktioner_Pirrelig);
                sb += handleBool(es.SignalerOgReaktioner_Trist);
                sb += handleBool(es.SignalerOgReaktioner_Andet);
                sb += handleBool(es.SignalerOgReaktioner_Henvist);
            }
            else
            {
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
                sb += handleBool(false);
            }

            return sb;
        }

        /// <summary>
        /// CSV counterpart, with its eight labels in the same order as the text fields.
        /// </summary>
        public CsvRowData genBarnetsSignalerOgReaktionerCsv(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            CsvRowData data = new CsvRowData();

            data.AddValue("Barnets signaler og reaktioner", handleBool(es?.SignalerOgReaktioner_IngenBemaerkninger));
            data.AddValue("Døgnrytme", handleBool(es?.SignalerOgReaktioner_Doegnrytme));
            data.AddValue("Søvn", handleBool(es?.SignalerOgReaktioner_Soevn));
            data.AddValue("Uro/gråd", handleBool(es?.SignalerOgReaktioner_UroGraad));
            data.AddValue("Pirrelig", handleBool(es?.SignalerOgReaktioner_Pirrelig));
            data.AddValue("Trist", handleBool(es?.SignalerOgReaktioner_Trist));
            data.AddValue("Andet", handleBool(es?.SignalerOgReaktioner_Andet));
            data.AddValue("Henvist", handleBool(es?.SignalerOgReaktioner_Henvist));

            return data;
        }

        /// <summary>
        /// Last section of the line: two flags, no remarks and referred. A null journal writes two
        /// false values.
        /// </summary>
        public string genSundhedsplejerskensKontaktMedBarnet(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            string sb = "";
            if (es != null)
            {
                sb += handleBool(es.KontaktMedBarnet_IngenBemaerkninger);
                sb += handleBool(es.KontaktMedBarnet_Henvist);
            }
            else
            {
                sb += handleBool(false);
                sb += handleBool(false);
            }

            return sb;
        }

        /// <summary>
        /// CSV counterpart of the final section, closing the row with two columns.
        /// </summary>
        public CsvRowData genSundhedsplejerskensKontaktMedBarnetCsv(JournalSchemaEightToTenMonthVisitDataObject es)
        {
            CsvRowData data = new CsvRowData();

            data.AddValue("Sundhedsplejerskens kontakt", handleBool(es?.KontaktMedBarnet_IngenBemaerkninger));
            data.AddValue("Henvist", handleBool(es?.KontaktMedBarnet_Henvist));

            return data;
        }
    }
}
