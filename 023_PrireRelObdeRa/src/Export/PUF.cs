/*
 * Builds one export record per child and PUF schema, either as a single separator-joined text line
 * or as a named-column CSV row, plus a short header line. Both genSchemaLine and genSchemaCsv call
 * the same field generators in the same order: visit date, login, child CPR, municipality code,
 * then the 28 answers. Each generator returns its value with the inherited separator already
 * appended, so a missing input still leaves an empty field and keeps later columns aligned. The
 * municipality code is resolved through two data-manager lookups, from local area to county.
 */
using System;
using System.Text;

using PrireRel.ObdeRa.Child.BM.PUFSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.LocalArea.DL;

using PrireRel.General;

namespace PrireRel.ObdeRa.Export
{
	/// <summary>
    /// PUF Generation
    /// </summary>
    public class PUF : ExportSchema
    {
        /// <summary>
        /// Logger named after the declaring type, PUF; every generator step writes a debug entry
        /// through it and failed municipality lookups write warnings.
        /// </summary>
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Version of the PUF export Schema
        /// </summary>
        public static string SchemaVersion { get { return "1"; } }

        /// <summary>
        /// Titel of the PUF export Schema
        /// </summary>
        public static string SchemaTitel { get { return "PUFskema"; } }

		/// <summary>
		/// ObdeRa Export "id"
		/// </summary>
		public static string ObdeRaId { get { return "4"; } }

        /// <summary>
        /// Generates a PUF schema based on the specified data
        /// </summary>
        /// <param name="childObject">Child object to generate the export data for.</param>
        /// <param name="schema">PUF Schema to generate the export data for.</param>
        /// <returns></returns>
        public string genSchemaLine(ChildObject childObject, PUFSchemaDataObject schema)
        {
            // Each appended piece already ends with the separator, so the pieces are simply joined
            // and the finished line ends with a separator too.
            StringBuilder sb = new StringBuilder("");

            // The field order here (date, login, CPR, municipality, answers) is the record layout
            // and must match genSchemaCsv and any reader of the exported line.
            sb.Append(genDato(schema));                log.Debug("genDato - done");
            sb.Append(genLogin(schema));               log.Debug("genLogin - done");
            sb.Append(genBarnCPR(childObject));        log.Debug("genBarnCPR - done");
            sb.Append(genMunicipalityCode(childObject));
            log.Debug("genMunicipalityCode - done");
            sb.Append(genAnswers(schema));             log.Debug("genAnswers - done");

            return sb.ToString();
        }

        /// <summary>
        /// Generates a csv line for the schema
        /// </summary>
        /// <param name="childObject"></param>
        /// <param name="schema"></param>
        /// <returns></returns>
        public CsvRowData genSchemaCsv(ChildObject childObject, PUFSchemaDataObject schema)
        {
            // Same generators and order as genSchemaLine, but each value is stored under a column
            // name instead of being joined into one string.
            var row = new CsvRowData();
            row.AddValue("Dato", genDato(schema));               log.Debug("genDato - done");
            row.AddValue("Login", genLogin(schema));          log.Debug("genLogin - done");
            row.AddValue("Cpr", genBarnCPR(childObject));       log.Debug("genBarnCPR - done");
            row.AddValue("Kommunekode", genMunicipalityCode(childObject));
                                                                 log.Debug("genMunicipalityCode - done");
            // AddMultiple merges the 28 answer columns built by genAnswersCsv into this row after
            // the four fixed columns.
            row.AddMultiple(genAnswersCsv(schema));              log.Debug("genAnswers - done");

            return row;
        }

        /// <summary>
        /// Generates the header 
        /// </summary>
        /// <returns></returns>
        public string genHeader()
        {
            // Yields the schema version and the export id, each followed by the separator; with
            // the current values that is "1", separator, "4", separator.
            return "" + SchemaVersion + separator + ObdeRaId + separator;
        }

        /// <summary>
        /// Generates the "dato" part of the export.
        /// </summary>
        /// <param name="schema">PUF schema to generate the "date" value for.</param>
        /// <returns></returns>
        public string genDato(PUFSchemaDataObject schema)
        {
            // Starts empty so that a null schema still produces an empty date field followed by
            // the separator.
            string retString = "";

            if (schema != null)
            {
                if (schema.Visitationsdato != null)
                {
                    // Formats as two-digit day, two-digit month and four-digit year with no
                    // delimiters, giving an eight-character value.
                    retString = schema.Visitationsdato.ToString("ddMMyyyy");
                }
            }

            retString = retString + separator;

            return retString;
        }

        /// <summary>
        /// Generates the "login" part of the export - an unique user identifier
        /// </summary>
        /// <param name="schema">PUF schema to generate the "Login" value for.</param>
        /// <returns></returns>
        public string genLogin(PUFSchemaDataObject schema)
        {
            // Stays empty unless DocumentedBy holds a parseable integer, so the login field is
            // blank rather than invalid.
            string retString = "";

            int documentedBy;

            // DocumentedBy is text: "42" is parsed and passed to GetLoginId as 42, while an empty
            // or non-numeric value such as "abc" skips the lookup and leaves an empty field.
            if (schema != null)
                if (!String.IsNullOrEmpty(schema.DocumentedBy)
                        && Int32.TryParse(schema.DocumentedBy, out documentedBy))
                {
                    retString = GetLoginId(documentedBy);
                }

            retString = retString + separator;

            return retString;
        }

        /// <summary>
        /// Generates the "barn cpr" part of the export.
        /// </summary>
        /// <param name="childObject">Child present in the Schema</param>
        /// <returns></returns>
        public string genBarnCPR(ChildObject childObject)
        {
            // A null child produces only the separator, keeping the CPR column present but empty.
            string retString = "";

            if (childObject != null)
            {
                // handleString is given an empty default, so the field falls back to that when no
                // usable CPR value is present.
                retString = retString + handleString(childObject.Cpr, "");
            }

            retString = retString + separator;

            return retString;
        }

        /// <summary>
        /// Generates the CMS municipality code
        /// </summary>
        /// <param name="childObject">Child the municipality information resides in.</param>
        /// <returns></returns>
        public string genMunicipalityCode(ChildObject childObject)
        {
            // Any break in the chain (no child, no local area id, local area not found, county not
            // found) leaves this empty, and only the field's separator is emitted.
            string retString = "";
            if (childObject != null)
            {
                if (childObject.localArea != null)
                {
                    // The nullable local area id is converted to a string because the data manager
                    // looks objects up by string id.
                    LocalAreaObject localAreaObject =
                        (LocalAreaObject)DataManagerFactory.localAreaDataManager.GetObjectByID(childObject.localArea.Value.ToString());
                    if (localAreaObject != null)
                    {
                        // Second lookup: the local area's county code is used as the key into the
                        // county data manager, and the county's CountyId becomes the exported
                        // code.
                        CountyObject countyObject = (CountyObject)DataManagerFactory.countyDataManager.GetObjectByID(localAreaObject.CountyCode.ToString());
                        if (countyObject != null)
                        {
                            retString += countyObject.CountyId;
                        }
                        else
                        {
                            // Logs the county code that failed to resolve so the missing county
                            // record can be traced; the field stays empty.
                            log.WarnFormat("unable to resolve countyobject from localareaobject with county id : {0}",localAreaObject.CountyCode);
                        }
                    }
                    else
                    {
                        // Logs the local area id that failed to resolve; the field stays empty and
                        // no county lookup is attempted.
                        log.WarnFormat("unable to resolve localarea from parentobject with localarea id : {0}",childObject.localArea.Value);
                    }
                }
            }
            retString = retString + separator;
            return retString;
        }

		/// <summary>
		/// Generates all "Answers" part of the export
		/// </summary>
		/// <param name="schema">PUF schema containing the data</param>
		/// <returns></returns>
		public string genAnswers(PUFSchemaDataObject schema)
		{
            // The answer order below is fixed and must stay aligned with the column names in
            // genAnswersCsv and the separator count in the null branch.
            StringBuilder sb = new StringBuilder("");
            if (schema != null)
            {
                // Each answer becomes "1" for Yes, "2" for No, or "0" when it was not evaluated
                // (null), always followed by the separator.
                sb.Append(this.AnswerToValue(schema.SleepSteady, "0"));
                sb.Append(this.AnswerToValue(schema.SleepIn, "0"));
                sb.Append(this.AnswerToValue(schema.SleepConnected, "0"));
                sb.Append(this.AnswerToValue(schema.FoodAppetite, "0"));
                sb.Append(this.AnswerToValue(schema.FoodSmall, "0"));
                sb.Append(this.AnswerToValue(schema.FoodReject, "0"));
                sb.Append(this.AnswerToValue(schema.FoodThrowsUp, "0"));
                sb.Append(this.AnswerToValue(schema.EmotionHappy, "0"));
                sb.Append(this.AnswerToValue(schema.EmotionAnnoyed, "0"));
                sb.Append(this.AnswerToValue(schema.EmotionCries, "0"));
                sb.Append(this.AnswerToValue(schema.EmotionTonedDown, "0"));
                sb.Append(this.AnswerToValue(schema.CuriousExplore, "0"));
                sb.Append(this.AnswerToValue(schema.AttentionFocus, "0"));
                sb.Append(this.AnswerToValue(schema.AttentionLock, "0"));
                sb.Append(this.AnswerToValue(schema.AttentionDisturbed, "0"));
                sb.Append(this.AnswerToValue(schema.MotorDevelopment, "0"));
                sb.Append(this.AnswerToValue(schema.MotorLowActivity, "0"));
                sb.Append(this.AnswerToValue(schema.MotorExtendedActivity, "0"));
                sb.Append(this.AnswerToValue(schema.MotorImpulsive, "0"));
                sb.Append(this.AnswerToValue(schema.CommunicationEye, "0"));
                sb.Append(this.AnswerToValue(schema.CommunicationSmile, "0"));
                sb.Append(this.AnswerToValue(schema.CommunicationInterest, "0"));
                sb.Append(this.AnswerToValue(schema.CommunicationMutual, "0"));
                sb.Append(this.AnswerToValue(schema.CommunicationTogether, "0"));
                sb.Append(this.AnswerToValue(schema.CommunicationBody, "0"));
                sb.Append(this.AnswerToValue(schema.CommunicationSelective, "0"));
                sb.Append(this.AnswerToValue(schema.LanguageUnderstanding, "0"));
                sb.Append(this.AnswerToValue(schema.LanguageExpression, "0"));
            }
            else
            {
                // A null schema gives one bare separator for each of the 28 answers, so the line
                // keeps the same column count as a filled schema but with empty fields instead of
                // "0".
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
                sb.Append(separator);
            }

            return sb.ToString();
		}

        /// <summary>
        /// Returns an csv line for answers
        /// </summary>
        /// <param name="schema"></param>
        /// <returns></returns>
        public CsvRowData genAnswersCsv(PUFSchemaDataObject schema)
        {
            // As in genAnswers, a null schema yields empty answer fields. The column names and
            // their order must stay aligned with the answer order in genAnswers.
            var row = new CsvRowData();
            row.AddValue("Fast søvnrytme", this.CsvAnswer(schema, s => s.SleepSteady));
            row.AddValue("Indsovning", this.CsvAnswer(schema, s => s.SleepIn));
            row.AddValue("Sammenhængende søvn", this.CsvAnswer(schema, s => s.SleepConnected));
            row.AddValue("Appetitregulering", this.CsvAnswer(schema, s => s.FoodAppetite));
            row.AddValue("Småtspisende", this.CsvAnswer(schema, s => s.FoodSmall));
            row.AddValue("Vægrer sig ved at spise", this.CsvAnswer(schema, s => s.FoodReject));
            row.AddValue("Kaster op uden i øvrigt at være syg", this.CsvAnswer(schema, s => s.FoodThrowsUp));
            row.AddValue("Gennemgående glad og tilfreds", this.CsvAnswer(schema, s => s.EmotionHappy));
            row.AddValue("Ofte irritabel, pirrelig, utilfreds", this.CsvAnswer(schema, s => s.EmotionAnnoyed));
            row.AddValue("Græder meget", this.CsvAnswer(schema, s => s.EmotionCries));
            row.AddValue("Følelsesmæssig nedtonet", this.CsvAnswer(schema, s => s.EmotionTonedDown));
            row.AddValue("Nysgerrig, udforskende", this.CsvAnswer(schema, s => s.CuriousExplore));
            row.AddValue("Kan fokusere sin opmærksomhed", this.CsvAnswer(schema, s => s.AttentionFocus));
            row.AddValue("Fastholde koncentration", this.CsvAnswer(schema, s => s.AttentionLock));
            row.AddValue("Afledes let", this.CsvAnswer(schema, s => s.AttentionDisturbed));
            row.AddValue("Motorisk udvikling", this.CsvAnswer(schema, s => s.MotorDevelopment));
            row.AddValue("Generelt nedsat aktivitetsniveau", this.CsvAnswer(schema, s => s.MotorLowActivity));
            row.AddValue("Generelt øget aktivitetsniveau", this.CsvAnswer(schema, s => s.MotorExtendedActivity));
            row.AddValue("Impulsivitet", this.CsvAnswer(schema, s => s.MotorImpulsive));
            row.AddValue("Øjenkontakt", this.CsvAnswer(schema, s => s.CommunicationEye));
            row.AddValue("Kontaktsmil", this.CsvAnswer(schema, s => s.CommunicationSmile));
            row.AddValue("Interesseret i kontakt", this.CsvAnswer(schema, s => s.CommunicationInterest));
            row.AddValue("Gensidig kommunikation", this.CsvAnswer(schema, s => s.CommunicationMutual));
            row.AddValue("Fælles opmærksomhed", this.CsvAnswer(schema, s => s.CommunicationTogether));
            row.AddValue("Kropskontakt", this.CsvAnswer(schema, s => s.CommunicationBody));
            row.AddValue("Selektivitet", this.CsvAnswer(schema, s => s.CommunicationSelective));
            row.AddValue("Sprogforståelse", this.CsvAnswer(schema, s => s.LanguageUnderstanding));
            row.AddValue("Sprogligt udtryk", this.CsvAnswer(schema, s => s.LanguageExpression));

            return row;
        }

        /// <summary>
        /// Handles converting of answers
        /// Special for PUF schemas. There are three possible states: "Yes", "No" and "Not Evaluated" (=null).
        /// Yes is denoted as "1", No as "2", and Not Evaluated as "0" as described in the PUF schema
        /// </summary>
        /// <param name="answer"></param>
        /// <param name="nulls"></param>
        /// <returns></returns>
        private string AnswerToValue(PUFSchemaDataObject.Answers? answer, string nulls)
        {
            // Any non-null value other than Yes or No matches no case and leaves this empty,
            // producing a blank field rather than a code.
            string retString = "";
            if (answer != null)
            {
                // For example Yes gives "1" plus separator, No gives "2" plus separator, and null
                // gives the nulls argument plus separator.
                switch (answer)
                {
                    case PUFSchemaDataObject.Answers.Yes:
                        retString = "1";
                        break;
                    case PUFSchemaDataObject.Answers.No:
                        retString = "2";
                        break;
                }
            }
            else
            {
                // The caller decides what stands for an unevaluated answer; every call shown
                // passes "0".
                retString = nulls;
            }

            // The separator is appended in every branch, so each answer always occupies exactly
            // one field.
            retString = retString + separator;

            return retString;
        }

        /// <summary>
        /// The selector picks one answer property from the schema, letting genAnswersCsv name each
        /// column while sharing the same conversion.
        /// </summary>
        private string CsvAnswer(PUFSchemaDataObject schema, Func<PUFSchemaDataObject, PUFSchemaDataObject.Answers?> answer)
        {
            // A null schema returns an empty string with no separator, unlike genAnswers, while a
            // present schema goes through AnswerToValue with "0" as the unevaluated value.
            return schema == null ? "" : this.AnswerToValue(answer(schema), "0");
        }
    }
}
