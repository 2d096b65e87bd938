/*
 * Builds one export record for a child's pre-school sight or hearing examination, either as
 * separator-joined text or as a CsvRowData with named columns. The sight flag picks the branch,
 * and the record is the child's CPR, then seven anamnesis answers from the shared data object,
 * then the fields of one examination entry. The entry arrives as object and is cast to
 * PreSchoolSightEntry or PreSchoolHearingEntry by the same flag, so a mismatched pair throws
 * InvalidCastException. Each part writes fixed defaults when its input is null, so the columns
 * stay aligned whatever is missing.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using System.Collections;
using System.Reflection;
using System.Text;
using log4net;

using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;

namespace PrireRel.ObdeRa.Export
{
    public class synHoerelseSchema: ExportSchema
    {
        /// <summary>
        /// Logger for the declaring type, set in the constructor and used only for debug traces
        /// between steps.
        /// </summary>
        private ILog log;

        
        public static string SchemaVersion { get { return "2"; } }
        public static string SchemaTitel { get { return "Etableringsbesøg"; } }
        public static string ObdeRaId { get { return "4"; } }

        #region Constructor

        public synHoerelseSchema()
        {
            log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);
        }
        #endregion

        #region txt

        /// <summary>
        /// There are four cases, by sight and by whether psshs is null. When psshs is null the
        /// entry is not read at all: default anamnesis and default examination fields are written
        /// even if an entry was passed. When psshs is set but entry is null, the anamnesis is
        /// written and the examination falls back to its defaults.
        /// </summary>
        public string genSchemaLine(ChildObject c, PreSchoolSightHearingDataObject psshs, bool sight, object entry)
        {
            StringBuilder sb = new StringBuilder("");
            sb.Append(genBarnCPR(c));
            if (psshs != null)
            {
                if (sight == true)
                {
                    if (entry != null)
                    {
                        // Explicit cast: an entry of any other type throws InvalidCastException
                        // here rather than being skipped.
                        PreSchoolSightEntry pse = (PreSchoolSightEntry)entry;
                        sb.Append(genSynAnamnese(psshs));
                        log.Debug("genHoerelseAnamnese - done");
                        sb.Append(genSynsUndersoegelse(pse));
                        log.Debug("genSynsUndersoegelser - done");
                    }
                    else
                    {
                        sb.Append(genSynAnamnese(psshs));
                        log.Debug("genHoerelseAnamnese - done");
                        sb.Append(genSynsUndersoegelse(null));
                        log.Debug("genSynsUndersoegelser - done");
                    }
                }
                else
                {
                    if (entry != null)
                    {
                        // Same cast rule on the hearing side: with sight false the entry must be a
                        // PreSchoolHearingEntry.
                        PreSchoolHearingEntry pse = (PreSchoolHearingEntry)entry;
                        sb.Append(genHoerelseAnamnese(psshs));
                        log.Debug("genHoerelseAnamnese - done");
                        sb.Append(genHoerelseUndersoegelse(pse));
                        log.Debug("genHoerelseUndersoegelser - done");
                    }
                    else
                    {
                        sb.Append(genHoerelseAnamnese(psshs));
                        log.Debug("genHoerelseAnamnese - done");
                        sb.Append(genHoerelseUndersoegelse(null));
                        log.Debug("genHoerelseUndersoegelser - done");
                    }
                }
            }
            else
            {
                if (sight == true)
                {
                    sb.Append(genSynAnamnese(null));
                    log.Debug("genHoerelseAnamnese - done");
                    sb.Append(genSynsUndersoegelse(null));
                    log.Debug("genSynsUndersoegelser - done");
                }
                else
                {
                    sb.Append(genHoerelseAnamnese(null));
                    log.Debug("genHoerelseAnamnese - done");
                    sb.Append(genHoerelseUndersoegelse(null));
                    log.Debug("genHoerelseUndersoegelser - done");
                }
            }           

            return sb.ToString();
        }

        #endregion

        #region csv

        /// <summary>
        /// Follows the same four cases as genSchemaLine with the CSV builders. The CPR column comes
        /// from genBarnCPRCsv, which reads c.Cpr directly, so c must be non-null here, unlike in
        /// the text form.
        /// </summary>
        public CsvRowData genSchemaCsv(ChildObject c, PreSchoolSightHearingDataObject psshs, Boolean sight, Object entry)
        {
            CsvRowData res = new CsvRowData();
            res.AddMultiple(genBarnCPRCsv(c));
            if (psshs != null)
            {
                if (sight == true)
                {
                    if (entry != null)
                    {
                        PreSchoolSightEntry pse = (PreSchoolSightEntry)entry;
                        res.AddMultiple(genSynAnamneseCsv(psshs));
                        log.Debug("genHoerelseAnamnese - done");
                        res.AddMultiple(genSynsUndersoegelseCsv(pse));
                        log.Debug("genSynsUndersoegelser - done");
                    }
                    else
                    {
                        res.AddMultiple(genSynAnamneseCsv(psshs));
                        log.Debug("genHoerelseAnamnese - done");
                        res.AddMultiple(genSynsUndersoegelseCsv(null));
                        log.Debug("genSynsUndersoegelser - done");
                    }
                }
                else
                {
                    if (entry != null)
                    {
                        PreSchoolHearingEntry pse = (PreSchoolHearingEntry)entry;
                        res.AddMultiple(genHoerelseAnamneseCsv(psshs));
                        log.Debug("genHoerelseAnamnese - done");
                        res.AddMultiple(genHoerelseUndersoegelseCsv(pse));
                        log.Debug("genHoerelseUndersoegelser - done");
                    }
                    else
                    {
                        res.AddMultiple(genHoerelseAnamneseCsv(psshs));
                        log.Debug("genHoerelseAnamnese - done");
                        res.AddMultiple(genHoerelseUndersoegelseCsv(null));
                        log.Debug("genHoerelseUndersoegelser - done");
                    }
                }
            }
            else
            {
                if (sight == true)
                {
                    res.AddMultiple(genSynAnamneseCsv(null));
                    log.Debug("genHoerelseAnamnese - done");
                    res.AddMultiple(genSynsUndersoegelseCsv(null));
                    log.Debug("genSynsUndersoegelser - done");
                }
                else
                {
                    res.AddMultiple(genHoerelseAnamneseCsv(null));
                    log.Debug("genHoerelseAnamnese - done");
                    res.AddMultiple(genHoerelseUndersoegelseCsv(null));
                    log.Debug("genHoerelseUndersoegelser - done");
                }
            }

            return res;
        }

        #endregion

        #region SynAnmnese

        /// <summary>
        /// Seven yes/no answers in fixed order: squinting constantly, squinting when tired,
        /// glasses, other, then problems in mother, father and siblings. A null object passes 7 to
        /// generateFalse, matching the seven answers it stands in for.
        /// </summary>
        public string genSynAnamnese(PreSchoolSightHearingDataObject psshs)
        {
            StringBuilder sb = new StringBuilder();
            if (psshs != null)
            {
                sb.Append(this.handleBooleanNullable(psshs.SquintingConstantly));
                sb.Append(this.handleBooleanNullable(psshs.SquintingWhenTired));
                sb.Append(this.handleBooleanNullable(psshs.UsesGlasses));
                sb.Append(this.handleBooleanNullable(psshs.SightOther));
                sb.Append(this.handleBooleanNullable(psshs.SightProblemsMother));
                sb.Append(this.handleBooleanNullable(psshs.SightProblemsFather));
                sb.Append(this.handleBooleanNullable(psshs.SightProblemsSiblings));
            }
            else
            {
                sb.Append(this.generateFalse(7));
            }
            return sb.ToString();
        }

        /// <summary>
        /// Instead of calling generateFalse, this passes null through the null-conditional reads,
        /// so a null object gets whatever handleBooleanNullable writes for null in each of the
        /// seven columns.
        /// </summary>
        public CsvRowData genSynAnamneseCsv(PreSchoolSightHearingDataObject psshs)
        {
            CsvRowData res = new CsvRowData();
            res.AddValue("SquintingConstantly", handleBooleanNullable(psshs?.SquintingConstantly));
            res.AddValue("SquintingWhenTired", handleBooleanNullable(psshs?.SquintingWhenTired));
            res.AddValue("UsesGlasses", handleBooleanNullable(psshs?.UsesGlasses));
            res.AddValue("SightOther", handleBooleanNullable(psshs?.SightOther));
            res.AddValue("SightProblemsMother", handleBooleanNullable(psshs?.SightProblemsMother));
            res.AddValue("SightProblemsFather", handleBooleanNullable(psshs?.SightProblemsFather));
            res.AddValue("SightProblemsSiblings", handleBooleanNullable(psshs?.SightProblemsSiblings));
            return res;
        }

        #endregion

        #region SynUnders

        /// <summary>
        /// Writes one examination per list item, in list order. A null list writes one default
        /// examination, but an empty list writes nothing, so the two give different field counts.
        /// foreach casts each item to PreSchoolSightEntry, and an item of another type throws
        /// InvalidCastException.
        /// </summary>
        public string genSynsUndersoegelser(ArrayList sc)
        {
            StringBuilder sb = new StringBuilder("");
            if (sc != null)
            {
                if (sc.Count > 0)
                {
                    foreach (PreSchoolSightEntry tmpPse in sc)
                    {
                        sb.Append(this.genSynsUndersoegelse(tmpPse));
                    }
                }
            }
            else
            {
                sb.Append(this.genSynsUndersoegelse(null));
            }
            return sb.ToString();
        }

        /// <summary>
        /// Writes eight fields: date, class, binocular answer, right and left eye without
        /// correction, right and left eye with correction, then referral. Eye values are copied as
        /// stored, and a null or empty one becomes 99. A null entry writes the fixed default: empty
        /// date, empty class, 0, four times 99, and 0.
        /// </summary>
        public string genSynsUndersoegelse(PreSchoolSightEntry pse)
        {
            StringBuilder sb = new StringBuilder();
            if (pse != null)
            {
                sb.Append(this.handleDateTimeTrim(pse.SightEntryDate));
                // Null and empty class names both give an empty field; a name of spaces only
                // passes the Length check but trims to an empty field too.
                if (pse.ClassName != null)
                {
                    if (pse.ClassName.Length > 0)
                    {
                        // The length check and the cut both use the trimmed name. Substring(0, 3)
                        // is therefore reached only when the trimmed name is longer than 3, which
                        // guards against an out-of-range cut on short names.
                        // For example, " 2a " (length 4) trims to "2a" and is written whole.
                        if (pse.ClassName.Trim().Length > 3)
                        {
                            // The cut is trimmed again, so a space in third place is dropped: "ab
                            // c" cuts to "ab " and is written as "ab".
                            sb.Append(pse.ClassName.Trim().Substring(0, 3).Trim() + separator);
                        }
                        else
                        {
                            sb.Append(pse.ClassName.Trim() + separator);
                        }
                    }
                    else
                    {
                        sb.Append(this.separator);
                    }
                }
                else
                {
                    sb.Append(this.separator);
                }

                sb.Append(this.handleBooleanNullable(pse.SightEntryBinocular));
                // Only null and empty count as missing; a value made of spaces is copied as it is.
                if (pse.RightEyeWithoutCorrection != "" && pse.RightEyeWithoutCorrection != null)
                {
                    sb.Append(pse.RightEyeWithoutCorrection + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (pse.LeftEyeWithoutCorrection != "" && pse.LeftEyeWithoutCorrection != null)
                {
                    sb.Append(pse.LeftEyeWithoutCorrection + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (pse.RightEyeWithCorrection != "" && pse.RightEyeWithCorrection != null)
                {
                    sb.Append(pse.RightEyeWithCorrection + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (pse.LeftEyeWithCorrection != "" && pse.LeftEyeWithCorrection != null)
                {
                    sb.Append(pse.LeftEyeWithCorrection + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                // Referral goes through handleBooleanNullable100, not the helper used for the
                // binocular answer; the null-entry default writes 0 in this place.
                sb.Append(this.handleBooleanNullable100(pse.SightEntryReferral));
            }
            else
            {
                sb.Append(this.separator + this.separator + "0" + separator + "99" + separator + "99" + separator + "99" + separator + "99" + separator + "0" + separator);
            }
            return sb.ToString();
        }

        /// <summary>
        /// The same columns as the text form, the referral last.
        /// </summary>
        public CsvRowData genSynsUndersoegelseCsv(PreSchoolSightEntry pse)
        {
            CsvRowData res = new CsvRowData();
            res.AddValue("Date", pse != null ? handleDateTimeTrim(pse.SightEntryDate) : String.Empty);
            // Trims, then cuts to at most three characters with Math.Min, so short and empty names
            // need no branch. The cut is not trimmed again, so "ab c" gives "ab " here but "ab" in
            // the text form.
            string cl = pse?.ClassName?.Trim() ?? String.Empty;
            res.AddValue("Klass", cl.Substring(0, Math.Min(3, cl.Length)));
            res.AddValue("SightEntryBinocular", handleBooleanNullable(pse?.SightEntryBinocular));
            // The right-hand read runs only when the value is neither null nor empty, and a null
            // pse makes pse?. return null, so pse is never dereferenced while null.
            res.AddValue("RightEyeWithoutCorrection", String.IsNullOrEmpty(pse?.RightEyeWithoutCorrection) ? "99" : pse.RightEyeWithoutCorrection);
            res.AddValue("LeftEyeWithoutCorrection", String.IsNullOrEmpty(pse?.LeftEyeWithoutCorrection) ? "99" : pse.LeftEyeWithoutCorrection);
            res.AddValue("RightEyeWithCorrection", String.IsNullOrEmpty(pse?.RightEyeWithCorrection) ? "99" : pse.RightEyeWithCorrection);
            res.AddValue("LeftEyeWithCorrection", String.IsNullOrEmpty(pse?.LeftEyeWithCorrection) ? "99" : pse.LeftEyeWithCorrection);
            res.AddValue("SightEntryReferral", handleBooleanNullable100(pse?.SightEntryReferral));

            return res;
        }

        #endregion

        #region HoerelseAnamnese

        /// <summary>
        /// Seven hearing answers in fixed order: middle-ear inflammation, ear drain, hearing aid,
        /// other, then problems in mother, father and siblings; null passes 7 to generateFalse as
        /// the sight anamnesis does.
        /// </summary>
        public string genHoerelseAnamnese(PreSchoolSightHearingDataObject psshs)
        {
            StringBuilder sb = new StringBuilder();
            if (psshs != null)
            {
                sb.Append(this.handleBooleanNullable(psshs.MiddleEarInflamation));
                sb.Append(this.handleBooleanNullable(psshs.EarDrain));
                sb.Append(this.handleBooleanNullable(psshs.HearingAid));
                sb.Append(this.handleBooleanNullable(psshs.HearingOther));
                sb.Append(this.handleBooleanNullable(psshs.HearingProblemsMother));
                sb.Append(this.handleBooleanNullable(psshs.HearingProblemsFather));
                sb.Append(this.handleBooleanNullable(psshs.HearingProblemsSiblings));
            }
            else
            {
                sb.Append(this.generateFalse(7));
            }
            return sb.ToString();
        }

        public CsvRowData genHoerelseAnamneseCsv(PreSchoolSightHearingDataObject psshs)
        {
            CsvRowData res = new CsvRowData();
            res.AddValue("MiddleEarInflammation", handleBooleanNullable(psshs?.MiddleEarInflamation));
            res.AddValue("EarDrain", handleBooleanNullable(psshs?.EarDrain));
            res.AddValue("HearingAid", handleBooleanNullable(psshs?.HearingAid));
            res.AddValue("HearingOther", handleBooleanNullable(psshs?.HearingOther));
            res.AddValue("HearingProblemsMother", handleBooleanNullable(psshs?.HearingProblemsMother));
            res.AddValue("HearingProblemsFather", handleBooleanNullable(psshs?.HearingProblemsFather));
            res.AddValue("HearingProblemsSiblings", handleBooleanNullable(psshs?.HearingProblemsSiblings));
            return res;
        }

        #endregion

        #region HoerelseUnders

        /// <summary>
        /// Same rules as genSynsUndersoegelser: one examination per item, one default examination
        /// for a null list, none for an empty list, and InvalidCastException for an item that is
        /// not a PreSchoolHearingEntry.
        /// </summary>
        public string genHoerelseUndersoegelser(ArrayList hs)
        {
            StringBuilder sb = new StringBuilder("");
            if (hs != null)
            {
                if (hs.Count > 0)
                {
                    foreach (PreSchoolHearingEntry tmpPse in hs)
                    {
                        sb.Append(this.genHoerelseUndersoegelse(tmpPse));
                    }
                }
            }
            else
            {
                sb.Append(this.genHoerelseUndersoegelse(null));
            }
            return sb.ToString();
        }

        /// <summary>
        /// Writes thirteen fields: date, class, left and right ear answers, NoComments, the seven
        /// frequency values from 250 to 8000, then referral. A frequency value that is null or
        /// empty becomes 99. A null entry writes empty date and class, three 0s, seven 99s and a
        /// closing 0, matching that count.
        /// </summary>
        public string genHoerelseUndersoegelse(PreSchoolHearingEntry phe)
        {
            StringBuilder sb = new StringBuilder("");
            if (phe != null)
            {
                sb.Append(this.handleDateTimeTrim(phe.HearingEntryDate));
                // Class handling matches the sight entry: trimmed, cut to three characters when
                // longer, and empty when null, empty or spaces only.
                if (phe.ClassName != null)
                {
                    if (phe.ClassName.Length > 0)
                    {
                        if (phe.ClassName.Trim().Length > 3)
                        {
                            sb.Append(phe.ClassName.Trim().Substring(0, 3).Trim() + separator);
                        }
                        else
                        {
                            sb.Append(phe.ClassName.Trim() + separator);
                        }
                    }
                    else
                    {
                        sb.Append(this.separator);
                    }
                }
                else
                {
                    sb.Append(this.separator);
                }

                sb.Append(this.handleBooleanNullable(phe.HearingEntryLeft));
                sb.Append(this.handleBooleanNullable(phe.HearingEntryRight));
                // NoComments is a plain bool, so it uses handleBool rather than the nullable
                // helper.
                sb.Append(this.handleBool(phe.NoComments));
                if (phe.Hearing250 != "" && phe.Hearing250 != null)
                {
                    sb.Append(phe.Hearing250 + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (phe.Hearing500 != "" && phe.Hearing500 != null)
                {
                    sb.Append(phe.Hearing500 + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (phe.Hearing1000 != "" && phe.Hearing1000 != null)
                {
                    sb.Append(phe.Hearing1000 + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (phe.Hearing2000 != "" && phe.Hearing2000 != null)
                {
                    sb.Append(phe.Hearing2000 + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (phe.Hearing4000 != "" && phe.Hearing4000 != null)
                {
                    sb.Append(phe.Hearing4000 + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (phe.Hearing6000 != "" && phe.Hearing6000 != null)
                {
                    sb.Append(phe.Hearing6000 + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                if (phe.Hearing8000 != "" && phe.Hearing8000 != null)
                {
                    sb.Append(phe.Hearing8000 + separator);
                }
                else
                {
                    sb.Append("99" + separator);
                }
                // Referral uses the overload with explicit strings, while the CSV form calls the
                // single-argument overload for this column.
                sb.Append(this.handleBooleanNullable(phe.HearingEntryReferral, "1", "0", "0"));
            }
            else
            {
                sb.Append(this.separator + this.separator + "0" + separator + "0" + separator + "0" + separator + "99" + separator + "99" + separator + "99" + separator + "99" + separator + "99" + separator + "99" + separator + "99" + separator + "0" + separator);
            }
            return sb.ToString();
        }

        public CsvRowData genHoerelseUndersoegelseCsv(PreSchoolHearingEntry phe)
        {
            CsvRowData res = new CsvRowData();
            res.AddValue("Date", phe != null ? this.handleDateTimeTrim(phe.HearingEntryDate) : String.Empty);
            string cl = phe?.ClassName?.Trim() ?? String.Empty;
            res.AddValue("Klass", cl.Substring(0, Math.Min(3, cl.Length)));
            res.AddValue("HearingEntryLeft", this.handleBooleanNullable(phe?.HearingEntryLeft));
            res.AddValue("HearingEntryRight", this.handleBooleanNullable(phe?.HearingEntryRight));
            // NoComments is not nullable, so a null entry is mapped to false before handleBool.
            res.AddValue("NoComments", this.handleBool(phe?.NoComments ?? false));
            res.AddValue("Hearing250", String.IsNullOrEmpty(phe?.Hearing250) ? "99" : phe.Hearing250);
            res.AddValue("Hearing500", String.IsNullOrEmpty(phe?.Hearing500) ? "99" : phe.Hearing500);
            res.AddValue("Hearing1000", String.IsNullOrEmpty(phe?.Hearing1000) ? "99" : phe.Hearing1000);
            res.AddValue("Hearing2000", String.IsNullOrEmpty(phe?.Hearing2000) ? "99" : phe.Hearing2000);
            res.AddValue("Hearing4000", String.IsNullOrEmpty(phe?.Hearing4000) ? "99" : phe.Hearing4000);
            res.AddValue("Hearing6000", String.IsNullOrEmpty(phe?.Hearing6000) ? "99" : phe.Hearing6000);
            res.AddValue("Hearing8000", String.IsNullOrEmpty(phe?.Hearing8000) ? "99" : phe.Hearing8000);
            res.AddValue("HearingEntryReferral", this.handleBooleanNullable(phe?.HearingEntryReferral));
            return res;
        }



        #endregion

        #region General


        #region GenKommuneNr
        /// <summary>
        /// Looks up the child's details by ChildId as a string and writes the home county code,
        /// with 999 as the fallback. A null lookup result passes the explicit cast as null and
        /// reaches 999 through cdo?.; a result of another type throws InvalidCastException. A null
        /// child skips the lookup and writes only the separator.
        /// </summary>
        public string genKommuneNr(ChildObject c)
        {
            ChildDetailsObject cdo = c != null ? (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString()) : null;

            string tekst = "";
            if (c != null)
            {
                // A child whose details are not found gets "999", as a missing code does.
                tekst += this.handleIntNullableValueProper(cdo?.HomeCountyCode, "999");
            }
            else
            {
                tekst += this.separator;
            }
            return tekst;
        }
        #endregion

        #region GenBarnCPRNr
        /// <summary>
        /// A null child gives an empty field, just the separator, which keeps the CPR column in
        /// place.
        /// </summary>
        public string genBarnCPR(ChildObject c)
        {
            string tekst = "";
            if (c != null)
            {
                tekst += this.handleString(c.Cpr, "");
            }
            tekst += separator;
            return tekst;
        }

        public CsvRowData genBarnCPRCsv(ChildObject c)
        {
            CsvRowData res = new CsvRowData();
            // Reads c.Cpr without a null check, so c must not be null; genSchemaCsv passes its
            // child straight through.
            res.AddValue("Cpr", this.handleString(c.Cpr, String.Empty));
            return res;
        }
        #endregion

        #endregion
    }
}
