/*
 * Pairs one intervention result with the course it belongs to, for use as a timeline header. The
 * date and person properties read and write straight through to the wrapped result, so setting
 * them changes that result object itself. Title is stored only here and starts as null.
 */
using System;
using System.Windows.Forms;

using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;

namespace PrireRel.Journal
{
    //This class contains the metadata and header information of our sequence, i.e. What's displayed in the timeline
    public class JournalSchemaDataHeaderObject
    {

        private String _Title = null;
        private JournalSchemaCourseObject _Course;

        protected JournalInterventionResultObject _JIRO;

        /// <summary>
        /// No null check is made here; a null JIRO makes every date and person property throw
        /// NullReferenceException.
        /// </summary>
        public JournalSchemaDataHeaderObject(JournalInterventionResultObject JIRO,JournalSchemaCourseObject Course) {
            _Course = Course;

            _JIRO = JIRO;
        }

        public JournalInterventionResultObject getJournalInterventionResultObject() {
            return _JIRO;
        }

        public JournalSchemaCourseObject Course() {
            return _Course;
        }
        public String Title
        {
            get { return _Title; }
            set { _Title = value; }
        }

        public DateTime DocumentedDate
        {
            get { return _JIRO.StatusDocumented; }
            set { _JIRO.StatusDocumented = value; }
        }

        public DateTime DecidedDate
        {
            get { return _JIRO.StatusDecided; }
            set { _JIRO.StatusDecided = value; }
        }

        public int DecidedBy
        {
            get { return _JIRO.StatusDecidedBy; }
            set { _JIRO.StatusDecidedBy = value; }
        }

        public int DocumentedBy
        {
            get { return _JIRO.StatusDocumentedBy; }
            set { _JIRO.StatusDocumentedBy = value; }
        }
    }
}
