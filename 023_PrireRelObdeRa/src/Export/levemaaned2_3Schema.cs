/*
 * Builds one export record for a child's two-to-three-month visit in two parallel forms: a
 * delimited text line (genSchemaLine) and a CsvRowData row with labelled columns (genSchemaCsv).
 * Both call matching section generators in the same order, drawing on the visit journal, the
 * mother's and father's welfare journals, and the child record. Every generator accepts a null
 * source object and still emits as many fields as it would with data, so later columns keep their
 * positions. genHeader writes the version and identifier fields. Flag formatting and the field
 * separator come from the inherited handleBool and separator members.
 */
using System.Linq;
using System.Text;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Parent.BM;
using PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareMotherSchema;
using PrireRel.ObdeRa.Parent.BM.ParentWelfareFatherSchema;
using PrireRel.ObdeRa.ChildDetails.DL;

namespace PrireRel.ObdeRa.Export
{
    /// <summary>
    /// Holds no instance state: each method works only from its arguments, the static schema values
    /// and the child-details lookup, so the same instance can format any number of records.
    /// </summary>
    public class levemaaned2_3Schema : ExportSchema
    {
        /// <summary>
        /// Written as the first header field, followed by ObdeRaId. Changing either value changes
        /// the header that readers of this export match on.
        /// </summary>
        public static string SchemaVersion
        {
            get { return "2"; }
        }
        public static string SchemaTitel
        {
            get { return "2-3 levemåned"; }
        }
        public static string ObdeRaId
        {
            get { return "4"; }
        }

        /// <summary>
        /// Concatenates the section strings without adding any delimiter of its own, so the
        /// boundary between two sections is whatever the earlier section ends with. Each of the
        /// four arguments may be null, and each section then emits placeholder fields instead of
        /// data. Adding, removing or reordering a section here changes every later column, so
        /// genSchemaCsv must be changed in step.
        /// </summary>
        public string genSchemaLine(ChildObject c, JournalSchemaTwoToThreeMonthVisitDataObject ts, 
                                                   ParentWelfareMotherJournalSchemaDataObject journalSchemaParentWelfareMotherSchemaDataObjectB1,
                                                   ParentWelfareFatherJournalSchemaDataObject journalSchemaParentWelfareFatherSchemaDataObjectB1)
        {
            StringBuilder schemaLine = new StringBuilder("");
            schemaLine.Append(genBesoegsDatoAndLogin(ts));
            schemaLine.Append(genTilstede(ts));
            // The only section that reads the child record. It also performs a child-details
            // lookup of its own.
            schemaLine.Append(genTidSted(c));
            schemaLine.Append(genSidenSidst(ts));
            schemaLine.Append(genUndersoegelserOgObservationer(ts));
            schemaLine.Append(genBarnetsErnaeringOgSpisning(ts));
            // The mother and father sections read their own welfare journals, not the visit
            // journal ts. A missing welfare journal therefore blanks only these fourteen flags,
            // while the rest of the visit still exports.
            schemaLine.Append(generateMotherMentalCondition(journalSchemaParentWelfareMotherSchemaDataObjectB1));
            schemaLine.Append(generateFatherMentalCondition(journalSchemaParentWelfareFatherSchemaDataObjectB1));
            schemaLine.Append(genForaeldre_barnKontaktOgSamspil(ts));
            schemaLine.Append(genBarnetsSignalerOgReaktioner(ts));
            schemaLine.Append(genSundhedsplejerskensKontaktMedBarnet(ts));

            return schemaLine.ToString();
        }

        /// <summary>
        /// Mirrors genSchemaLine section for section. The generators add 2, 3, 2, 1, 2, 6, 7, 7, 7,
        /// 8 and 2 values, so the row holds 47 values in this order. Keep this sequence identical
        /// to genSchemaLine when editing either method.
        /// </summary>
        public CsvRowData genSchemaCsv(ChildObject c, JournalSchemaTwoToThreeMonthVisitDataObject ts,
                                                   ParentWelfareMotherJournalSchemaDataObject journalSchemaParentWelfareMotherSchemaDataObjectB1,
                                                   ParentWelfareFatherJournalSchemaDataObject journalSchemaParentWelfareFatherSchemaDataObjectB1)
        {
            var csvRow = new CsvRowData();
            // Labels such as Andet and Henvist recur in several sections, so labels are not unique
            // within a row. A column is identified by its position together with its section, not
            // by its label alone.
            csvRow.AddMultiple(genBesoegsDatoAndLoginCsv(ts));
            csvRow.AddMultiple(genTilstedeCsv(ts));
            csvRow.AddMultiple(genTidStedCsv(c));
            csvRow.AddMultiple(genSidenSidstCsv(ts));
            csvRow.AddMultiple(genUndersoegelserOgObservationerCsv(ts));
            csvRow.AddMultiple(genBarnetsErnaeringOgSpisningCsv(ts));
            csvRow.AddMultiple(generateMotherMentalConditionCsv(journalSchemaParentWelfareMotherSchemaDataObjectB1));
            csvRow.AddMultiple(generateFatherMentalConditionCsv(journalSchemaParentWelfareFatherSchemaDataObjectB1));
            csvRow.AddMultiple(genForaeldre_barnKontaktOgSamspilCsv(ts));
            csvRow.AddMultiple(genBarnetsSignalerOgReaktionerCsv(ts));
            csvRow.AddMultiple(genSundhedsplejerskensKontaktMedBarnetCsv(ts));

            return csvRow;
        }

        /// <summary>
        /// Writes SchemaVersion and then ObdeRaId, each followed by the separator, so the result
        /// ends with a separator. If separator were ";", this would return "2;4;".
        /// </summary>
        public string genHeader()
        {
            StringBuilder header = new StringBuilder("");
            header.Append(SchemaVersion + separator); //columnnname ver
            header.Append(ObdeRaId + separator);      //columnnname ObdeRaID

            return header.ToString();
        }

        /// <summary>
        /// Emits two fields, the visit date and the documenting user's initials, each terminated by
        /// the separator. With no journal it still emits two separators, so both fields stay
        /// present but empty.
        /// </summary>
        public string genBesoegsDatoAndLogin(JournalSchemaTwoToThreeMonthVisitDataObject ev)
        {
            string str = "";
            if (ev != null)
            {
                // The "ddMMyyyy" format gives a two-digit day, a two-digit month and a four-digit
                // year with nothing between them, always eight characters.
                str += ev.Visitationsdato.ToString("ddMMyyyy") + separator;
                // The login field carries the result of GetDentistInitials applied to the
                // DocumentedBy text, not the full text.
                str += GetDentistInitials(ev.DocumentedBy.ToString()) + separator;
            }
            else
            {
                str += separator + separator;
            }

            return str;
        }

        /// <summary>
        /// The CSV login column writes DocumentedBy.ToString() as is, without GetDentistInitials.
        /// The text line and the CSV row can therefore show different values for the same visit. A
        /// null journal gives empty strings for both columns.
        /// </summary>
        public CsvRowData genBesoegsDatoAndLoginCsv(JournalSchemaTwoToThreeMonthVisitDataObject ev)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue("Dato", ev == null ? string.Empty : ev.Visitationsdato.ToString( "ddMMyyyy"));
            csvRow.AddValue("login", ev == null ? string.Empty : ev.DocumentedBy.ToString( ));
            return csvRow;
        }

        /// <summary>
        /// Three presence flags in fixed order: mother, father, others. Any separator between the
        /// flags comes from handleBool's output, since none is appended here.
        /// </summary>
        public string genTilstede(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            string str = "";

            if (ts != null)
            {
                str += handleBool(ts.TilstedeVedVisitationMor);
                str += handleBool(ts.TilstedeVedVisitationFar);
                str += handleBool(ts.TilstedeVedVisitationAndre);
            }
            else
            {
                // With no journal, three false flags stand in so that the field count stays at
                // three.
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
            }

            return str;
        }


        /// <summary>
        /// The null-conditional passes a null flag to handleBool when ts is missing, instead of the
        /// explicit false used by genTilstede. How a missing journal appears in the CSV is
        /// therefore decided inside handleBool.
        /// </summary>
        public CsvRowData genTilstedeCsv(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue("mor", handleBool(ts?.TilstedeVedVisitationMor));
            csvRow.AddValue("far", handleBool(ts?.TilstedeVedVisitationFar));
            csvRow.AddValue("andre", handleBool(ts?.TilstedeVedVisitationAndre));
            return csvRow;
        }

        /// <summary>
        /// Emits two fields, the CPR value and the home county code, each followed by the
        /// separator. The child-details record is fetched by ChildId converted to a string.
        /// </summary>
        public string genTidSted(ChildObject c)
        {
            // The lookup runs only when a child is given. The explicit cast passes a null result
            // through, so cdd is null when no details are found.
            var cdd = c == null ? null : (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());

            string str = "";
            if (c != null)
            {
                // A null Cpr leaves the field empty, but the separator below is still written so
                // the county field stays second.
                if (c.Cpr != null)
                    str += c.Cpr;
                str += separator;

                // The county code is written only when a details record exists and its nullable
                // code has a value. Otherwise the field is empty.
                if (cdd != null && cdd.HomeCountyCode.HasValue)
                    str += cdd.HomeCountyCode;
                str += separator;
            }
            else
            {
                // With no child, two bare separators keep the same two-field width as the data
                // branch.
                str += separator;
                str += separator;
            }

            return str;
        }

        /// <summary>
        /// Performs its own child-details lookup, so exporting the same child in both forms queries
        /// the data manager twice.
        /// </summary>
        public CsvRowData genTidStedCsv(ChildObject c)
        {
            var cdd = c == null ? null : (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
            var csvRow = new CsvRowData();
            csvRow.AddValue("cpr", c?.Cpr);
            // When cdd is null this passes null. When the details exist but the code has no value,
            // Nullable ToString returns an empty string. Either way the column carries no code.
            csvRow.AddValue("Kommune nr", cdd?.HomeCountyCode.ToString());
            return csvRow;
        }

        /// <summary>
        /// A single flag formatted with the explicit "1" and "0" strings of the three-argument
        /// handleBool. A null journal is formatted as false with the same strings.
        /// </summary>
        public string genSidenSidst(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            string str = "";

            if (ts != null)
            {
                str += handleBool(ts.SidenSidstIngenBemaerkninger, "1", "0");
            }
            else
            {
                str += handleBool(false, "1", "0");
            }

            return str;
        }
        public CsvRowData genSidenSidstCsv(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            var csvRow = new CsvRowData();
            // The null-conditional hands handleBool a null flag when ts is missing, with the same
            // "1"/"0" strings as the text version.
            csvRow.AddValue("Siden sidst", handleBool(ts?.SidenSidstIngenBemaerkninger, "1", "0"));
            return csvRow;
        }

        /// <summary>
        /// Two flags, no remarks and referred, both using the "1"/"0" overload in data and null
        /// cases alike.
        /// </summary>
        public string genUndersoegelserOgObservationer(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            string str = "";

            if (ts != null)
            {
                str += handleBool(ts.UsOgObs_IngenBemaerkninger, "1", "0");
                str += handleBool(ts.UsOgObs_Henvist, "1", "0");
            }
            else
            {
                str += handleBool(false, "1", "0");
                str += handleBool(false, "1", "0");
            }

            return str;
        }

        public CsvRowData genUndersoegelserOgObservationerCsv(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue("Undersøgelser og observationer", handleBool(ts?.UsOgObs_IngenBemaerkninger, "1", "0"));
            csvRow.AddValue("henvist", handleBool(ts?.UsOgObs_Henvist, "1", "0"));
            return csvRow;
        }

        /// <summary>
        /// Six nutrition flags in fixed order: no remarks, supplement of MME, exclusively MME,
        /// eating problems, other, referred. The null branch emits six flags so that the mother
        /// section starts at the same position either way.
        /// </summary>
        public string genBarnetsErnaeringOgSpisning(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            string str = "";
            if (ts != null)
            {
                str += handleBool(ts.ErnaeringOgSpisning_IngenBemaerkninger, "1", "0");
                str += handleBool(ts.ErnaeringOgSpisning_TilskudAfMME, "1", "0");
                str += handleBool(ts.ErnaeringOgSpisning_UdelukkendeMME, "1", "0");
                str += handleBool(ts.ErnaeringOgSpisning_ProblemerMedSpisning, "1", "0");
                str += handleBool(ts.ErnaeringOgSpisning_Andet, "1", "0");
                str += handleBool(ts.ErnaeringOgSpisning_Henvist, "1", "0");
            }
            else
            {
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
            }
            return str;
        }
        /// <summary>
        /// Column order matches genBarnetsErnaeringOgSpisning, and each column passes the same
        /// "1"/"0" strings to handleBool.
        /// </summary>
        public CsvRowData genBarnetsErnaeringOgSpisningCsv(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue("BaernetsErnaeringOgSpisning", handleBool(ts?.ErnaeringOgSpisning_IngenBemaerkninger, "1", "0"));
            csvRow.AddValue("Tilskud af MME", handleBool(ts?.ErnaeringOgSpisning_TilskudAfMME, "1", "0"));
            csvRow.AddValue("Udelukkende MME", handleBool(ts?.ErnaeringOgSpisning_UdelukkendeMME, "1", "0"));
            csvRow.AddValue("Problemer med spisning", handleBool(ts?.ErnaeringOgSpisning_ProblemerMedSpisning, "1", "0"));
            csvRow.AddValue("Andet", handleBool(ts?.ErnaeringOgSpisning_Andet, "1", "0"));
            csvRow.AddValue("Henvist", handleBool(ts?.ErnaeringOgSpisning_Henvist, "1", "0"));
            return csvRow;
        }


        /// <summary>
        /// Seven flags from the mother's welfare journal: no comments, sad, anxiety, sleep,
        /// trouble-free, other, referred. A null journal yields seven false flags, keeping the
        /// father section's offset fixed.
        /// </summary>
        public string generateMotherMentalCondition(ParentWelfareMotherJournalSchemaDataObject ts)
        {
            string str = "";
            if (ts != null)
            {
                str += handleBool(ts.MotherMentalConditionNoComments);
                str += handleBool(ts.MotherMentalConditionSad);
                str += handleBool(ts.MotherMentalConditionAnxiety);
                str += handleBool(ts.MotherMentalConditionSleep);
                str += handleBool(ts.MotherMentalConditionTroublefree);
                str += handleBool(ts.MotherMentalConditionOther);
                str += handleBool(ts.MotherMentalConditionReferred);
            }
            else
            {
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
            }
            return str;
        }

        /// <summary>
        /// Same seven flags and order as generateMotherMentalCondition. Several labels here repeat
        /// those in the father section, so position tells the two apart.
        /// </summary>
        public CsvRowData generateMotherMentalConditionCsv(ParentWelfareMotherJournalSchemaDataObject ts)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue(" Mors psykiske tilstand", handleBool(ts?.MotherMentalConditionNoComments));
            csvRow.AddValue("Ked af det/trist", handleBool(ts?.MotherMentalConditionSad));
            csvRow.AddValue("Angst", handleBool(ts?.MotherMentalConditionAnxiety));
            csvRow.AddValue("Søvnproblemer", handleBool(ts?.MotherMentalConditionSleep));
            csvRow.AddValue("Problemløs", handleBool(ts?.MotherMentalConditionTroublefree));
            csvRow.AddValue("Andet", handleBool(ts?.MotherMentalConditionOther));
            csvRow.AddValue("Henvist", handleBool(ts?.MotherMentalConditionReferred));
            return csvRow;
        }

        /// <summary>
        /// Uses the same seven-flag layout and order as the mother section, reading the father's
        /// welfare journal. A null journal yields seven false flags.
        /// </summary>
        public string generateFatherMentalCondition(ParentWelfareFatherJournalSchemaDataObject es)
        {
            string str = "";
            if (es != null)
            {
                str += handleBool(es.FatherMentalConditionNoComments);
                str += handleBool(es.FatherMentalConditionSad);
                str += handleBool(es.FatherMentalConditionAnxiety);
                str += handleBool(es.FatherMentalConditionSleep);
                str += handleBool(es.FatherMentalConditionTroublefree);
                str += handleBool(es.FatherMentalConditionOther);
                str += handleBool(es.FatherMentalConditionReferred);
            }
            else
            {
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
            }
            return str;
        }

        /// <summary>
        /// Column order matches generateFatherMentalCondition flag for flag.
        /// </summary>
        public CsvRowData generateFatherMentalConditionCsv(ParentWelfareFatherJournalSchemaDataObject es)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue("Fars psykiske tilstand", handleBool(es?.FatherMentalConditionNoComments));
            csvRow.AddValue("Ked af det/trist", handleBool(es?.FatherMentalConditionSad));
            csvRow.AddValue("Angst", handleBool(es?.FatherMentalConditionAnxiety));
            csvRow.AddValue("Søvnproblemer", handleBool(es?.FatherMentalConditionSleep));
            csvRow.AddValue("Problemløs", handleBool(es?.FatherMentalConditionTroublefree));
            csvRow.AddValue("Andet", handleBool(es?.FatherMentalConditionOther));
            csvRow.AddValue("Henvist", handleBool(es?.FatherMentalConditionReferred));
            return csvRow;
        }

        /// <summary>
        /// Seven parent-child contact flags taken from the visit journal: no remarks, care, fitting
        /// activities to the child's needs, understanding the child's signals, handling siblings'
        /// reactions, other, referred.
        /// </summary>
        public string genForaeldre_barnKontaktOgSamspil(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            string str = "";
            if (ts != null)
            {
                str += handleBool(ts.KontaktOgSamspil_IngenBemaerkninger);
                str += handleBool(ts.KontaktOgSamspil_BarnetsPasningOgPleje);
                str += handleBool(ts.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov);
                str += handleBool(ts.KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov);
                str += handleBool(ts.KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner);
                str += handleBool(ts.KontaktOgSamspil_Andet);
                str += handleBool(ts.KontaktOgSamspil_Henvist);
            }
            else
            {
                // Seven placeholders, matching the seven data flags above.
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
            }
            return str;
        }

        /// <summary>
        /// Labels and order match genForaeldre_barnKontaktOgSamspil. A missing journal reaches
        /// handleBool as null through the null-conditional.
        /// </summary>
        public CsvRowData genForaeldre_barnKontaktOgSamspilCsv(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue("Forældre-barn kontakt og samspil", handleBool(ts?.KontaktOgSamspil_IngenBemaerkninger));
            csvRow.AddValue("Barnets pasning og pleje", handleBool(ts?.KontaktOgSamspil_BarnetsPasningOgPleje));
            csvRow.AddValue("Afpasning af aktiviteter efter barnets behov", handleBool(ts?.KontaktOgSamspil_AfpasningAfAktiviteterEfterBarnetsBehov));
            csvRow.AddValue("Forståelse og handling på barnets signaler og følelsesmæssige behov", handleBool(ts?.KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov));
            csvRow.AddValue("Forståelse og handling på søskendes reaktioner", handleBool(ts?.KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner));
            csvRow.AddValue("Andet", handleBool(ts?.KontaktOgSamspil_Andet));
            csvRow.AddValue("Henvist", handleBool(ts?.KontaktOgSamspil_Henvist));
            return csvRow;
        }
        /// <summary>
        /// Eight flags, the widest section: no remarks, daily rhythm, sleep, restlessness/crying,
        /// irritability, sadness, other, referred. The null branch must keep exactly eight entries,
        /// or the closing section shifts.
        /// </summary>
        public string genBarnetsSignalerOgReaktioner(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            string str = "";
            if (ts != null)
            {
                str += handleBool(ts.SignalerOgReaktioner_IngenBemaerkninger);
                str += handleBool(ts.SignalerOgReaktioner_DoegnRytme);
                str += handleBool(ts.SignalerOgReaktioner_Soevn);
                str += handleBool(ts.SignalerOgReaktioner_UroGraad);
                str += handleBool(ts.SignalerOgReaktioner_Pirrelig);
                str += handleBool(ts.SignalerOgReaktioner_Trist);
                str += handleBool(ts.SignalerOgReaktioner_Andet);
                str += handleBool(ts.SignalerOgReaktioner_Henvist);
            }
            else
            {
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
                str += handleBool(false);
            }
            return str;
        }

        /// <summary>
        /// Eight columns in the same order as genBarnetsSignalerOgReaktioner.
        /// </summary>
        public CsvRowData genBarnetsSignalerOgReaktionerCsv(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue("Barnets signaler og reaktioner", handleBool(ts?.SignalerOgReaktioner_IngenBemaerkninger));
            csvRow.AddValue("Døgnrytme", handleBool(ts?.SignalerOgReaktioner_DoegnRytme));
            csvRow.AddValue("Søvn", handleBool(ts?.SignalerOgReaktioner_Soevn));
            csvRow.AddValue("Uro/gråd", handleBool(ts?.SignalerOgReaktioner_UroGraad));
            csvRow.AddValue("Pirrelig", handleBool(ts?.SignalerOgReaktioner_Pirrelig));
            csvRow.AddValue("Trist", handleBool(ts?.SignalerOgReaktioner_Trist));
            csvRow.AddValue("Andet", handleBool(ts?.SignalerOgReaktioner_Andet));
            csvRow.AddValue("Henvist", handleBool(ts?.SignalerOgReaktioner_Henvist));
            return csvRow;
        }

        /// <summary>
        /// The closing section: two flags, no remarks and referred, about the nurse's own contact
        /// with the child. Nothing is appended after it, so the line ends with whatever handleBool
        /// returns for the referred flag.
        /// </summary>
        public string genSundhedsplejerskensKontaktMedBarnet(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            string str = "";
            if (ts != null)
            {
                str += handleBool(ts.KontaktMedBarnet_IngenBemaerkninger);
                str += handleBool(ts.KontaktMedBarnet_Henvist);
            }
            else
            {
                str += handleBool(false);
                str += handleBool(false);
            }
            return str;
        }

        /// <summary>
        /// Two columns matching genSundhedsplejerskensKontaktMedBarnet. These are the row's last
        /// two values, 46 and 47.
        /// </summary>
        public CsvRowData genSundhedsplejerskensKontaktMedBarnetCsv(JournalSchemaTwoToThreeMonthVisitDataObject ts)
        {
            var csvRow = new CsvRowData();
            csvRow.AddValue("Sundhedsplejerskens kontakt", handleBool(ts?.KontaktMedBarnet_IngenBemaerkninger));
            csvRow.AddValue("Henvist", handleBool(ts?.KontaktMedBarnet_Henvist));
            return csvRow;
        }


    }
}
