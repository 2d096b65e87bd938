/*
 * Serves one patient's orthodontic visitation courses to the journal UI through
 * IJournalBusinessManager. Courses are journal entries filtered by intervention class id, and
 * headers are the intervention results of one course. A full data object is built from a header's
 * result tree, and saving hands a data object's results to the result manager in one batch. A new
 * course is inserted, then read back by its generated ids. Both managers are supplied by the
 * caller and held by reference.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using PrireRel.Data;
using DataObject = PrireRel.Data.DataObject;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using static PrireRel.Framework.Statics;

namespace PrireRel.Journal
{
    public class OrtoVisitationBusinessManager : IJournalBusinessManager
    {

        /// <summary>
        /// Limits every GetData query in this class to one patient.
        /// </summary>
        protected string _patientId;
        protected JournalInterventionResultManager _JRM;
        protected JournalEntryManager _JEM;

        //Classid for "Rettevejledning"
        private string SCHEMA_CLASS_ID = "DZ009E";
        /// <summary>
        /// Used both as the filter in getCourses and as the class of entries made by
        /// newCourseObject, so courses created here are the ones getCourses returns.
        /// </summary>
        private string ORTOVISITATION_CLASS_ID = "AUX35";

        public OrtoVisitationBusinessManager(string patientId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
        {
            _patientId = patientId;
            _JRM = JRM;
            _JEM = JEM;
        }

        public JournalSchemaDataHeaderObject[] getHeaders(JournalSchemaCourseObject Course)
        {
            // A null result list gives an empty array, not null. Otherwise each result becomes one
            // header, and all headers share the same Course object.
            List<JournalInterventionResultObject> results = _JRM.GetResultsToIntervention(Course.getJournalEntryObject());

            if (results == null)
            {
                return new JournalSchemaDataHeaderObject[0];
            }

            ArrayList ret = new ArrayList();

            foreach (JournalInterventionResultObject JIRO in results)
            {
                ret.Add(new JournalSchemaDataHeaderObject(JIRO, Course));
            }

            return (JournalSchemaDataHeaderObject[])ret.ToArray(typeof(JournalSchemaDataHeaderObject));
        }

        public JournalSchemaCourseObject[] getCourses()
        {
            // The foreach casts each returned DataObject to JournalEntryObject; any other type
            // throws InvalidCastException.
            DataObject[] data = _JEM.GetData(_patientId, new SingleFieldFilter("interventKlassId", ORTOVISITATION_CLASS_ID));
            ArrayList ret = new ArrayList();
            foreach (JournalEntryObject JEO in data)
            {
                ret.Add(new JournalSchemaCourseObject(JEO));
            }

            return (JournalSchemaCourseObject[])ret.ToArray(typeof(JournalSchemaCourseObject));
        }

        public JournalSchemaDataObject newDataObject()
        {
            return new JournalSchemaOrtoVisitationDataObject();
        }

        public JournalSchemaDataObject getDataObject(JournalSchemaDataHeaderObject headerObject)
        {

            // The tree is turned into an array whose first element setFromResult reads as the
            // header.
            List<JournalInterventionResultObject> results = _JRM.GetFullResultTree(headerObject.getJournalInterventionResultObject());
            JournalSchemaDataObject ret = newDataObject();
            ret.setFromResult(results.ToArray());

            return ret;
        }

        public object save(JournalSchemaDataObject dataObj)
        {

            //to save, we need to go back from dataobj to JIRO then from JIRO to DataObject...
            JournalInterventionResultObject[] results = dataObj.getJournalInterventionResults();
            
            // Each result is added as a DataObject and created in a single Create call. The method
            // then returns null.
            List<DataObject> toCreate = new List<DataObject>();
            foreach (JournalInterventionResultObject JIRO in results)
            {
                toCreate.Add(JIRO);
            }

            _JRM.Create(toCreate);
            return null;
        }

        public JournalSchemaCourseObject newCourseObject(int DeciderId, JournalSchemaCourseObject.CourseStatus Status, String Title)
        {

            // Despite its name, this variable holds the new journal entry, not the entry manager.
            JournalEntryObject JEM = new JournalEntryObject();

            // Diagnosenode
            JEM.DiagnosisLocation = 313;
            //<TableObject name="diagnos_klasse" limitation="DIENST1" />
            JEM.DiagnosisClassId = SCHEMA_CLASS_ID;

            // Status for diagnosenode
            JEM.DiagnosisStatusClassId = "TMTABA01";
            JEM.DiagnosisStatusDecidedBy = DeciderId;
            // DateTime.Now is read separately for each field, so these timestamps can differ by a
            // few ticks.
            JEM.DiagnosisStatusDecided = DateTime.Now;
            JEM.DiagnosisStatusDocumentedBy = Framework.Statics.TMCUser.UserId;
            JEM.DiagnosisStatusDocumented = DateTime.Now;

            // Status for intervensionsnode
            JEM.InterventionStatusClassId = JournalSchemaCourseObject.courseStatusToKlassId(Status);
            JEM.InterventionStatusDecidedBy = DeciderId;
            JEM.InterventionStatusDecided = DateTime.Now;
            JEM.InterventionStatusDocumentedBy = Framework.Statics.TMCUser.UserId;
            JEM.InterventionStatusDocumented = DateTime.Now;

            // Intervensionsnode (FK)
            JEM.InterventionLocation = 313;

            // Intervensionsnode (Klasse)
            //<TableObject name="intervent_klasse" limitation="AUX35" />
            JEM.InterventionClassId = ORTOVISITATION_CLASS_ID;

            JEM.Note = Title;

            // The object returned by Create replaces the local one. Its DiagnosisGepjId and
            // InterventionGepjId then drive the lookup below.
            JEM = (JournalEntryObject)_JEM.Create(JEM);

            DataFilterList filters = new DataFilterList();

            // Both generated ids are turned into strings and combined in one filter list, limited
            // to this patient.
            filters.Add(new SingleFieldFilter("diagGepjId", Convert.ToString(JEM.DiagnosisGepjId)));
            filters.Add(new SingleFieldFilter("interventGepjId", Convert.ToString(JEM.InterventionGepjId)));
            DataObject[] res = _JEM.GetData(_patientId, filters);

            // If no match comes back, the method throws instead of returning a course.
            if (res == null || res.Length == 0)
            {
                throw new InvalidOperationException("Data was lost somewhere. Unable to create course");
            }

            // The first match is used, and the course wraps this re-read object, not the one
            // returned by Create.
            JEM = (JournalEntryObject)res[0]; //Gets the one we just inserted.

            return new JournalSchemaCourseObject(JEM);
        }
    }
}
