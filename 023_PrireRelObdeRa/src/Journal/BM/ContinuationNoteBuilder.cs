/*
 * Builds a plain-text continuation note by appending a title line, sections and free text to one
 * StringBuilder, which ToString then reads out. The constructors call Reset first and may then
 * write a title line. Callers add sections in the order they should appear, because the add and
 * append methods only ever append. The yes/no overloads reduce the answer to a string and pass it
 * to the string section methods. The child title looks up the child's CprMassaged through the
 * course's journal note, writes "?" when that lookup fails, and logs a warning on most failure
 * paths.
 */
using log4net;
using System.Collections.Generic;
using System.Reflection;
using System.Text;
using System;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Journal.BM
{
    class ContinuationNoteBuilder
    {
        /// <summary>
        /// The single output buffer. Reset replaces it, so text appended before a Reset is lost.
        /// </summary>
        StringBuilder continuationNote;

        private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        internal const string CONST_CONTINUATIONNOTE_TITLE = ". Sammenfatning:";
        internal const string CONST_CONTINUATIONNOTE_TITLE_CHILDINFO = "vedr. barn: ";
        /// <summary>
        /// In the formats below, {0} is the date string and the later slots are the title or the
        /// child's CPR, so the note always starts with the date when there is one.
        /// </summary>
        private const string CONST_CONTINUATIONNOTE_TITLE_FORMAT = "{0}. Sammenfatning:";
        private const string CONST_CONTINUATIONNOTE_TITLE_AND_DATE_FORMAT = "{0} - {1}. Sammenfatning:";
        private const string CONST_CONTINUATIONNOTE_TITLE_CHILDINFO_FORMAT = "{0} - vedr. barn: {1} - {2}. Sammenfatning:";
        private const string CONST_CONTINUATIONNOTE_SECTION_TITLE_NO_COMMENTS = "Ingen bemærkninger.";
        internal const string CONST_CONTINUATIONNOTE_SECTION_TITLE_COMMENTS = " - Observationer til vejledning og drøftelse:";

        /// <summary>
        /// Every other constructor chains here through this(), so the buffer exists before AddTitle
        /// runs. Without it continuationNote would be null and the first append would throw.
        /// </summary>
        public ContinuationNoteBuilder()
        {
            Reset();
        }

        public ContinuationNoteBuilder(string title) : this()
        {
            AddTitle(title);
        }

        public ContinuationNoteBuilder(string title, DateTime dt) : this()
        {
            AddTitle(title, dt);
        }

        public ContinuationNoteBuilder(string title, DateTime dt, JournalSchemaDataObject obj, string courseTitle) : this()
        {
            AddTitle(title, dt, obj, courseTitle);
        }

        public void Reset()
        {
            continuationNote = new StringBuilder();
        }

        public void AddTitle(string title, DateTime dt) {
            // The title "Besøg" gives "<dd-MM-yyyy> - Besøg. Sammenfatning:" followed by a line
            // break.
            continuationNote.AppendFormat(CONST_CONTINUATIONNOTE_TITLE_AND_DATE_FORMAT, dt.ToString("dd-MM-yyyy"), title);
            continuationNote.AppendLine();
        }

        public void AddTitle(string title, DateTime dt, string appendText)
        {
            // An empty or null appendText falls back to the plain dated title, so no stray space
            // or lone period is written.
            if (string.IsNullOrEmpty(appendText)) {
                AddTitle(title, dt);
                return;
            }
            continuationNote.AppendFormat(CONST_CONTINUATIONNOTE_TITLE_AND_DATE_FORMAT, dt.ToString("dd-MM-yyyy"), title);
            // The extra text sits on the same line after the title's colon and gets its own
            // closing period.
            continuationNote.Append(" ");
            continuationNote.Append(appendText);
            continuationNote.Append(".");
            continuationNote.AppendLine();
        }

        public void AddTitle(string title)
        {
            continuationNote.AppendFormat(CONST_CONTINUATIONNOTE_TITLE_FORMAT, title);
            continuationNote.AppendLine();
        }

        public void AddTitle(string title, DateTime dt, JournalSchemaDataObject obj, string courseTitle)
        {
            // A null result from the lookup is shown as "?", so the title line is always written,
            // even when the child cannot be resolved.
            string cpr = ResolveChildMassagedCprFromJournalSchemaDataObject(obj, courseTitle);
            if (cpr == null)
                cpr = "?";

            continuationNote.AppendFormat(CONST_CONTINUATIONNOTE_TITLE_CHILDINFO_FORMAT, dt.ToString("dd-MM-yyyy"), cpr, title);
            continuationNote.AppendLine();
        }


        /// <summary>
        /// With noComments, everything goes on one line: "title: ", then the optional forced
        /// content plus ". ", then the no-comments phrase. In that case fields and comment are
        /// ignored.
        /// </summary>
        public void AddSection(string sectionTitle, List<string> fields, bool noComments = false, string comment = null, string forcedContent = null) {
            continuationNote.Append(sectionTitle);
            if (noComments) {
                continuationNote.Append(": ");
                if (forcedContent != null) {
                    continuationNote.Append(forcedContent);
                    continuationNote.Append(". ");
                }

                continuationNote.AppendLine(CONST_CONTINUATIONNOTE_SECTION_TITLE_NO_COMMENTS);
            }
            else {
                // Without noComments, the title and the comments suffix take one line, and the
                // joined fields and the comment follow on separate lines, each only when
                // non-empty.
                continuationNote.AppendLine(CONST_CONTINUATIONNOTE_SECTION_TITLE_COMMENTS);
                string text = Helper.ListOfStringsToCommaSeparatedString(fields, true, true, true);
                if (!string.IsNullOrEmpty(text)) {
                    continuationNote.AppendLine(text);
                }
                if (!string.IsNullOrEmpty(comment)) {
                    continuationNote.AppendLine(comment);
                }
            }
        }

        public void AddSectionSimpleSameLine(string sectionTitle, List<string> fields, string emptyListText = null) {
            // No period is added after the joined field text. emptyListText is used only when the
            // joined text is empty, and it does get a period. If both are empty, only "title:" and
            // a line break are written.
            continuationNote.AppendFormat("{0}:", sectionTitle);
            string text = Helper.ListOfStringsToCommaSeparatedString(fields, true, true, true);
            if (!string.IsNullOrEmpty(text)) {
                continuationNote.AppendFormat(" {0}", text);
            }
            else if (!string.IsNullOrEmpty(emptyListText)) {
                continuationNote.AppendFormat(" {0}.", emptyListText);
            }
            continuationNote.AppendLine();
        }

        public void AddSectionSimple(string sectionTitle, List<string> fields, string emptyListText = null) {
            // The title always gets its own line, so the content starts on the next line.
            continuationNote.AppendFormat("{0}:", sectionTitle);
            continuationNote.AppendLine();
            string text = Helper.ListOfStringsToCommaSeparatedString(fields, true, true, true);
            if (!string.IsNullOrEmpty(text)) {
                continuationNote.AppendLine(text);
            }
            else if (!string.IsNullOrEmpty(emptyListText)) {
                continuationNote.Append(emptyListText);
                continuationNote.AppendLine(".");
            }
        }

        public void AddSectionSimple(string sectionTitle, string field, string emptyListText = null) {
            // Wraps the single string in a one-item list so it follows the same joining and
            // empty-list rules as the list overload.
            List<string> fields = new List<string>();
            fields.Add(field);
            AddSectionSimple(sectionTitle, fields, emptyListText);
        }

        public void AddSectionSimpleSameLine(string sectionTitle, string customText) {
            // An empty customText gives just "title:". Otherwise the text is followed by a period,
            // for example "title: Nej.".
            if (string.IsNullOrEmpty(customText))
                continuationNote.AppendLine(string.Format("{0}:", sectionTitle));
            else
                continuationNote.AppendLine(string.Format("{0}: {1}.", sectionTitle, customText));
        }

        /// <summary>
        /// noTriggersText picks which answer carries the extra text. When false, only "Ja" gets ",
        /// &lt;text&gt;"; when true, only "Nej" does. A null answer gives an empty result, so only
        /// "&lt;title&gt;:" is written. Each section ends its own line whatever addNewLine says:
        /// its callers pass false, and nothing in the code tells what it should change.
        /// </summary>
        public void AddSectionSimpleSameLine(string title, bool? yesNo, string text = null, bool noTriggersText = false, bool addNewLine = true) {
            string result = "";

            if (yesNo.HasValue) {
                if (yesNo.Value) {
                    result = "Ja";

                    if (!noTriggersText && !string.IsNullOrEmpty(text))
                        result += ", " + text;
                }
                else {
                    result = "Nej";

                    if (noTriggersText && !string.IsNullOrEmpty(text))
                        result += ", " + text;
                }
            }

            // The answer true with text "dagligt" ends up as "title: Ja, dagligt." on one line.
            AddSectionSimpleSameLine(title, result);
        }

        /// <summary>
        /// Uses the same Ja/Nej and noTriggersText rule as the same-line overload. The answer then
        /// goes through the one-item list path, so the title and the answer are on separate lines.
        /// </summary>
        public void AddSectionSimple(string title, bool? yesNo, string text = null, bool noTriggersText = false) {
            string result = "";

            if (yesNo.HasValue) {
                if (yesNo.Value) {
                    result = "Ja";

                    if (!noTriggersText && !string.IsNullOrEmpty(text))
                        result += ", " + text;
                }
                else {
                    result = "Nej";

                    if (noTriggersText && !string.IsNullOrEmpty(text))
                        result += ", " + text;
                }
            }

            AddSectionSimple(title, result);
        }

        public void Append(string s) {
            continuationNote.Append(s);
        }

        public void AppendLine(string s) {
            continuationNote.AppendLine(s);
        }

        public void AppendLine() {
            // Writes only a line break, which gives a blank line between blocks of the note.
            continuationNote.AppendLine("");
        }

        public void AppendFormat(string s, params object[] args) {
            continuationNote.AppendFormat(s, args);
        }

        public void AppendLineFormat(string s, params object[] args) {
            // Formats first and then ends the line, unlike AppendFormat, which leaves the line
            // open.
            continuationNote.AppendFormat(s, args);
            continuationNote.AppendLine();
        }

        public override string ToString()
        {
            // Returns the text built so far and leaves the buffer as it is, so later appends
            // continue after it.
            return continuationNote.ToString();
        }

        /// <summary>
        /// Expects the course's journal note to be courseTitle followed by a numeric child id. For
        /// example, courseTitle "Barn" and note "Barn42" give childId "42". Replace removes every
        /// occurrence of courseTitle, not only the leading one.
        /// </summary>
        private string ResolveChildMassagedCprFromJournalSchemaDataObject(JournalSchemaDataObject obj, string courseTitle)
        {
            if (obj != null)
            {
                var objCourse = obj.Course;
                if (objCourse != null)
                {
                    string courseJournalNote = objCourse.getJournalEntryObject().Note;

                    if (courseJournalNote != null && courseJournalNote.StartsWith(courseTitle, StringComparison.CurrentCulture))
                    {
                        string childId = courseJournalNote.Replace(courseTitle, "");

                        // The parse only decides whether to look the child up. The lookup itself
                        // receives the string childId.
                        if(int.TryParse(childId, out int tmp))
                        {
                            // If no child is found, control falls through to return null without a
                            // warning.
                            ChildObject child = (ChildObject)DataManagerFactory.childDataManager.GetObjectByID(childId);
                            if (child != null)
                                return child.CprMassaged;
                        }
                        else
                            log.WarnFormat("Unable to resolve childId. Invalid childId found in course for {0}. ChildId found={1}", obj.GetType().Name, childId);
                    }
                    else
                        log.WarnFormat("Unable to resolve childId. {0} note found in note property of course object for {1}.", courseTitle, obj.GetType().Name);
                }
                else
                    log.WarnFormat("Unable to resolve childId. Course object for {0} is null", obj.GetType().Name);
            }
            else
                log.Warn("Unable to resolve childId. JournalSchemaDataObject is null");

            // Every path that does not resolve a child ends here, and the caller then writes "?".
            return null;
        }

    }
}
