/*
 * Configures the generic one-item journal manager for birth information and adds two helpers. One
 * loads the most recent saved record of the first active course, and the other creates a new
 * unsaved data object. Both cast the results to JournalSchemaBirthInformationDataObject.
 */
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;

namespace PrireRel.ObdeRa.Child.BM.BirthInformation
{
    public class BirthInformationBusinessManager : GenericOneItemManager
	{
		private static string DIAGNOSE_CODE = "DZ010B";
		private static string INTERVENTION_CODE = "AUX30042";

        public BirthInformationBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM): base(entityId, JRM, JEM) { }

		public override JournalSchemaDataObject newDataObject()
		{
			return new JournalSchemaBirthInformationDataObject();
		}

		protected override string getDiagnoseCode()
		{
			return DIAGNOSE_CODE;
		}

		protected override string getInternvetionCode()
		{
			return INTERVENTION_CODE;
		}

        /// <summary>
        /// Uses only the first active course and the last header that getHeaders returns for it.
        /// The method returns null when there is no active course, when the course has no headers,
        /// or when that last header is null.
        /// </summary>
        public JournalSchemaBirthInformationDataObject GetExistingJournalSchemaBirthInformationDataObject()
        {
            JournalSchemaCourseObject[] courses = getActiveCourses();

            if (courses.Length > 0)
            {
                JournalSchemaCourseObject course = courses[0];

                JournalSchemaDataHeaderObject[] headers = getHeaders(course);

                if (headers.Length > 0)
                {
                    JournalSchemaDataHeaderObject header = headers[headers.Length - 1];
                    if (header != null)
                        return (JournalSchemaBirthInformationDataObject)getDataObject(header);
                }
            }

            return null;
        }

        /// <summary>
        /// Nothing is stored at this point. The object only reaches the journal through the
        /// manager's normal save path.
        /// </summary>
        public JournalSchemaBirthInformationDataObject CreateNewJournalSchemaBirthInformationDataObject()
        {
            return (JournalSchemaBirthInformationDataObject)newDataObject();
        }
    }
}
