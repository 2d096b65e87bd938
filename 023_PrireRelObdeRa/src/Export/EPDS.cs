/*
 * Turns one EPDS questionnaire record, together with its child and the parent type who filled it
 * in, into an export row in two forms: a delimited text line from genSchemaLine and named
 * CsvRowData columns from genSchemaCsv. Both builders walk the same four sections in the same
 * order: date, child CPR, filler code and eleven scores. A field's position in the line therefore
 * matches its column in the CSV. Each section fills defaults when its input is null, so a row
 * never loses fields. genHeader supplies the version and ObdeRaId prefix for the text format.
 */
using log4net;
using log4net.Util;
using System.Text;

using PrireRel.ObdeRa.Parent.DL;
using PrireRel.ObdeRa.Parent.BM.EPDSSchema;
using PrireRel.ObdeRa.Child.DL;

namespace PrireRel.ObdeRa.Export
{
    public class EPDS : ExportSchema
    {
        /// <summary>
        /// Logger named after the declaring type and created per instance in the constructor; the
        /// two row builders write a debug entry after each section.
        /// </summary>
        log4net.ILog log;

        public EPDS()
        {
            log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        }

        /// <summary>
        /// Static so callers can read it without an instance; genHeader writes it as the first
        /// header field.
        /// </summary>
        public static string SchemaVersion
        {
            get { return "1"; }
        }

        public static string SchemaTitel
        {
            get { return "EPDSskema"; }
        }

        /// <summary>
        /// Returns the same "4" as barselsbesoegSchema.ObdeRaId; genHeader writes it as the second
        /// header field.
        /// </summary>
        public static string ObdeRaId
        {
            get { return "4"; }
        }

        /// <summary>
        /// The Append order fixes the text layout: date, CPR, filler code, then the score block.
        /// Each section still emits its fields when its argument is null, so every line has the
        /// same field count.
        /// </summary>
        public string genSchemaLine(ChildObject c, ParentObject parent, string parentType, EPDSJournalSchemaDataObject es)
        {
            var ret = new StringBuilder("");

            ret.Append(genDato(es));
            log.Debug("genDato - done");

            ret.Append(genBarnCPR(c));
            log.Debug("genBarnCPR - done");

            ret.Append(genUdfyldtAf(parentType));
            log.Debug("genUdfyldtAf - done");

            ret.Append(genScore(es));
            log.Debug("genScoreGlad - done");

            return ret.ToString();
        }

        /// <summary>
        /// Mirrors genSchemaLine column for column. A null es gives an empty Dato and default
        /// scores, and a null c gives an empty Cpr through the null-conditional.
        /// </summary>
        public CsvRowData genSchemaCsv(ChildObject c, ParentObject parent, string parentType, EPDSJournalSchemaDataObject es)
        {
            var data = new CsvRowData();

            data.AddValue("Dato", es == null ? string.Empty : es.Visitationsdato.ToString("ddMMyyyy"));
            log.Debug("genDato - done");

            data.AddValue("Cpr", handleString(c?.Cpr, ""));
            log.Debug("genBarnCPR - done");

            data.AddMultiple(genUdfyldtAfCsv(parentType));
            log.Debug("genUdfyldtAf - done");

            data.AddMultiple(genScoreCsv(es));
            log.Debug("genScoreGlad - done");

            return data;
        }

        /// <summary>
        /// Writes SchemaVersion then ObdeRaId, each followed by separator, so the header reads "1",
        /// separator, "4", separator.
        /// </summary>
        public string genHeader()
        {
            string h = "" +
                SchemaVersion + separator +
                ObdeRaId + separator;

            return h;
        }

        public string genBarnCPR(ChildObject c)
        {
            string temp = "";

            if (c != null)
            {
                temp += handleString(c.Cpr, "");
            }

            temp += separator;

            return temp;
        }

        /// <summary>
        /// The date is formatted as eight digits, day, month and four-digit year, with no
        /// delimiters. A null record leaves the field empty but keeps its separator.
        /// </summary>
        public string genDato(EPDSJournalSchemaDataObject es)
        {
            string temp = "";
            
            if (es != null)
            {
                temp = es.Visitationsdato.ToString("ddMMyyyy");
            }

            temp += separator;

            return temp;
        }

        /// <summary>
        /// Maps the filler to a code: "Mother" gives 1, "Father" 2, "CustodyMother" 3 and
        /// "CustodyFather" 4. Null, empty or any other string keeps "9". For example, "Father"
        /// returns "2" followed by separator.
        /// </summary>
        public string genUdfyldtAf(string pt)
        {
            string temp = "9";

            if (pt != null && pt != "")
            {
                switch (pt)
                {
                    case "Mother":
                        temp = "1";
                        break;
                    case "Father":
                        temp = "2";
                        break;
                    case "CustodyMother":
                        temp = "3";
                        break;
                    case "CustodyFather":
                        temp = "4";
                        break;
                }
            }

            temp += separator;

            return temp;
        }

        /// <summary>
        /// Uses the same mapping without the explicit null check, because a null string matches no
        /// case and temp stays "9". No separator is appended, since the value becomes its own CSV
        /// column.
        /// </summary>
        public CsvRowData genUdfyldtAfCsv(string pt)
        {
            var data = new CsvRowData();
            var temp = "9";
            switch (pt)
            {
                case "Mother":
                    temp = "1";
                    break;
                case "Father":
                    temp = "2";
                    break;
                case "CustodyMother":
                    temp = "3";
                    break;
                case "CustodyFather":
                    temp = "4";
                    break;
            }
            data.AddValue("UdfyldtAf", temp);
            return data;
        }

        /// <summary>
        /// Ten item scores fall back to "9" and the summary score to "99" when missing. The
        /// null-record branch writes those same eleven defaults itself, each followed by separator,
        /// so the score block keeps eleven fields.
        /// </summary>
        public string genScore(EPDSJournalSchemaDataObject es)
        {
            var ret = new StringBuilder("");

            if (es != null)
            {
                ret.Append(handleIntNullableValueProper(es.EPDS1LaughScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS2JoyScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS3BlameScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS4WorriedScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS5PanicScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS6TooMuchScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS7SleepProblemScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS8SadScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS9UnhappyScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDS10DamageScore, "9"));
                ret.Append(handleIntNullableValueProper(es.EPDSSummarizeScore, "99"));
            }
            else
            {
                ret.Append("9" + separator +
                           "9" + separator +
                           "9" + separator +
                           "9" + separator +
                           "9" + separator +
                           "9" + separator +
                           "9" + separator +
                           "9" + separator +
                           "9" + separator +
                           "9" + separator +
                           "99" + separator);
            }

            return ret.ToString();

        }

        /// <summary>
        /// es?. turns every property into null when the record is absent, so each column falls back
        /// to the same "9" or "99" default as genScore.
        /// </summary>
        public CsvRowData genScoreCsv(EPDSJournalSchemaDataObject es)
        {
            var data = new CsvRowData();

            data.AddValue("EPDS1LaughScore", handleIntNullableValueProper(es?.EPDS1LaughScore, "9"));
            data.AddValue("EPDS2JoyScore", handleIntNullableValueProper(es?.EPDS2JoyScore, "9"));
            data.AddValue("EPDS3BlameScore", handleIntNullableValueProper(es?.EPDS3BlameScore, "9"));
            data.AddValue("EPDS4WorriedScore", handleIntNullableValueProper(es?.EPDS4WorriedScore, "9"));
            data.AddValue("EPDS5PanicScore", handleIntNullableValueProper(es?.EPDS5PanicScore, "9"));
            data.AddValue("EPDS6TooMuchScore", handleIntNullableValueProper(es?.EPDS6TooMuchScore, "9"));
            data.AddValue("EPDS7SleepProblemScore", handleIntNullableValueProper(es?.EPDS7SleepProblemScore, "9"));
            data.AddValue("EPDS8SadScore", handleIntNullableValueProper(es?.EPDS8SadScore, "9"));
            data.AddValue("EPDS9UnhappyScore", handleIntNullableValueProper(es?.EPDS9UnhappyScore, "9"));
            data.AddValue("EPDS10DamageScore", handleIntNullableValueProper(es?.EPDS10DamageScore, "9"));
            data.AddValue("EPDSSummarizeScore", handleIntNullableValueProper(es?.EPDSSummarizeScore, "99"));

            return data;
        }
    }
}
