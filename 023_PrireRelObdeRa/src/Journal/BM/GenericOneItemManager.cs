/*
 * Runs one journal diagnosis/intervention pair for a single entity, with the two class codes
 * supplied by a subclass. Each pair is stored as a course entry through the entry manager, and
 * schema data is stored as intervention results through the result manager. Lookups go from
 * courses to in-progress courses, then to the result headers of a course, then to a data object
 * built from the result tree of one header. Saving stamps each result with the course's
 * intervention id and the entity id, stores the whole batch in one call and then raises
 * JournalDataSaved. FindObject and EnsureObject pick the first in-progress course and its last
 * header, and create a course only when none is active.
 */
using System;
using System.Collections.Generic;
using log4net;
using System.Reflection;
using PrireRel.Data;
using PrireRel.Data.Filters;
using static PrireRel.Framework.Statics;
using PrireRel.Journal;

namespace PrireRel.ObdeRa.Journal.BM
{

	/// <summary>
	/// Abstract business manager that implements pure IJournalBusinessManager implementation.
	/// This manager hides all journal specific issues, and provides generic journal EntryObject independant 
	/// implementation.
	/// </summary>
	public abstract class GenericOneItemManager : IJournalBusinessManager
	{
		// manager fields
		protected JournalInterventionResultManager _JRM;
		/// <summary>
		/// The entry and result managers are used throughout and are not null-checked. They must be
		/// non-null before any method here is called.
		/// </summary>
		protected JournalEntryManager _JEM;
		/// <summary>
		/// Written as the PatientId of new entries and stamped as the "entityId" item on saved
		/// results. As a string, it is also the key passed to every GetData call.
		/// </summary>
		protected int _entityId;

		// abstract job classcode and interventioncode implementation
		protected abstract string getDiagnoseCode();
		/// <summary>
		/// Together with getDiagnoseCode, this is written into each new entry and used as the
		/// filter in getCourses. If a subclass returns different codes across calls, it will not
		/// find the courses it created.
		/// </summary>
		protected abstract string getInternvetionCode();
		/// <summary>
		/// Must return a fresh, empty schema object. getDataObject fills it from results, and
		/// EnsureObject attaches a course to it.
		/// </summary>
		public abstract JournalSchemaDataObject newDataObject();

		public event EventHandler<JournalDataSavedEventArgs> JournalDataSaved;


		public GenericOneItemManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM)
		{
			_JRM = JRM;
			_JEM = JEM;
			_entityId = entityId;
		}

		/// <summary>
		/// Loads the full result tree below the header's result and copies the header's course onto
		/// a new object before setFromResult fills it. The Header property is not set here;
		/// FindObject sets it afterwards.
		/// </summary>
		public JournalSchemaDataObject getDataObject(JournalSchemaDataHeaderObject headerObject)
		{
			JournalSchemaDataObject schemaObj = this.newDataObject();
			List<JournalInterventionResultObject> lstItems =
				_JRM.GetFullResultTree(headerObject.getJournalInterventionResultObject());
			schemaObj.Course = headerObject.Course();
			schemaObj.setFromResult(lstItems.ToArray());
			return schemaObj;
		}


		/// <summary>
		/// Stamps every status time with the current local time.
		/// </summary>
		public JournalSchemaCourseObject newCourseObject(int DeciderId, JournalSchemaCourseObject.CourseStatus Status, string Title)
		{
			return newCourseObject(DeciderId, Status, Title, DateTime.Now);
		}
		
		/// <summary>
		/// Builds a new entry with diagnosis status STARTED and intervention status code
		/// "TMTABB09". Both statuses get timestamp dt, the current user as decider and documenter,
		/// and location 313 for diagnosis and intervention alike.
		/// </summary>
		public JournalSchemaCourseObject newCourseObject(int DeciderId, JournalSchemaCourseObject.CourseStatus Status, string Title, DateTime dt)
		{
			JournalEntryObject objEntry = new JournalEntryObject();
			objEntry.PatientId = this._entityId;
			objEntry.DiagnosisClassId = this.getDiagnoseCode();
			objEntry.DiagnosisLocation = 313;
			objEntry.InterventionClassId = this.getInternvetionCode();
			objEntry.InterventionLocation = objEntry.DiagnosisLocation;

			objEntry.DiagnosisStatusClassId = DiagnoseStatus.STARTED.SKSCode;
			objEntry.DiagnosisStatusDocumented = dt;
			objEntry.DiagnosisStatusDecided = dt;
			objEntry.DiagnosisStatusDecidedBy = TMCUser.UserId;
			objEntry.DiagnosisStatusDocumentedBy = TMCUser.UserId;

			objEntry.InterventionStatusClassId = "TMTABB09";
			objEntry.InterventionStatusDocumented = dt;
			objEntry.InterventionStatusDecided = dt;
			objEntry.InterventionStatusDecidedBy = TMCUser.UserId;
			objEntry.InterventionStatusDocumentedBy = TMCUser.UserId;

			// With a null title, Note keeps whatever default a new entry has. The null-note
			// subclass uses this for child id 0.
			if (Title != null)
			{
				objEntry.Note = Title;
			}

			// Create returns the stored entry. Its diagnosis and intervention gepj ids drive the
			// re-read below.
			objEntry = (JournalEntryObject) _JEM.Create(objEntry);

			// Re-reads the entry just created by its two gepj ids for this entity, so the course
			// wraps the stored version. The first hit is used, and an empty result throws
			// InvalidOperationException.
			DataFilterList objDataFilters = new DataFilterList();
			objDataFilters.Add(new SingleFieldFilter("diagGepjId", objEntry.DiagnosisGepjId));
			objDataFilters.Add(new SingleFieldFilter("interventGepjId", objEntry.InterventionGepjId));

			DataObject[] data = _JEM.GetData(this._entityId.ToString(), objDataFilters);
			if (data == null || data.Length == 0)
			{
				throw new InvalidOperationException(
					"Data was lost. Unable to create course. Running in import mode? -Make sure machine time is the same on client and server!");
			}

			objEntry = (JournalEntryObject)data[0];
			return new JournalSchemaCourseObject(objEntry);
		}

		/// <summary>
		/// Keeps each result's own status timestamps. The returned object is the boxed bool from
		/// saveJournalData.
		/// </summary>
		public object save(JournalSchemaDataObject dataObj)
		{
			return this.saveJournalData(dataObj, null);
		}

		/// <summary>
		/// Overwrites StatusDecided and StatusDocumented on every result with dateTime before
		/// storing.
		/// </summary>
		public object save(JournalSchemaDataObject dataObj, DateTime dateTime)
		{
			return this.saveJournalData(dataObj, dateTime);
		}

		/// <summary>
		/// Requires dataObj.Course to be set, because its entry supplies the intervention id given
		/// to every result. The saved event is raised even when AddResultsToIntervention returns
		/// false, and that result is returned unchanged.
		/// </summary>
		private bool saveJournalData(JournalSchemaDataObject dataObj, DateTime? dateTime)
		{
			List<JournalInterventionResultObject> arrIntervResults = new List<JournalInterventionResultObject>();
			foreach (JournalInterventionResultObject objResult in dataObj.getJournalInterventionResults())
			{
				if (dateTime.HasValue)
				{
					objResult.StatusDecided = dateTime.Value;
					objResult.StatusDocumented = dateTime.Value;
				}
				objResult.InterventionId = dataObj.Course.getJournalEntryObject().InterventionGepjId;
				objResult.Items["entityId"] = this._entityId;
				arrIntervResults.Add(objResult);
			}

			bool bResult = _JRM.AddResultsToIntervention(arrIntervResults);
			this.OnJournalSchemaSaved(dataObj);
			return bResult;
		}

		/// <summary>
		/// A null result list gives an empty array. Otherwise each result becomes one header for
		/// this course, in the order the result manager returns them.
		/// </summary>
		public JournalSchemaDataHeaderObject[] getHeaders(JournalSchemaCourseObject Course)
		{
			List<JournalInterventionResultObject> lstRes = _JRM.GetResultsToIntervention(Course.getJournalEntryObject());

			if (lstRes == null)
				return new JournalSchemaDataHeaderObject[0];

			List<JournalSchemaDataHeaderObject> lstHeaders = new List<JournalSchemaDataHeaderObject>();

			foreach (JournalInterventionResultObject intRes in lstRes)
			{
				lstHeaders.Add(new JournalSchemaDataHeaderObject(intRes, Course));
			}
			return lstHeaders.ToArray();
		}

		/// <summary>
		/// Keeps only courses whose status is InProgress, preserving the order from getCourses.
		/// </summary>
		public JournalSchemaCourseObject[] getActiveCourses()
		{
			JournalSchemaCourseObject[] allCourses = this.getCourses();
			List<JournalSchemaCourseObject> activeCourses = new List<JournalSchemaCourseObject>();

			// remove none-active courses! (only courses with intervention status are active)
			for (int i = 0; i < allCourses.Length; i++)
			{
				if (allCourses[i].getStatus() == JournalSchemaCourseObject.CourseStatus.InProgress)
				{
					activeCourses.Add(allCourses[i]);
				}
			}

			return activeCourses.ToArray();
		}

		/// <summary>
		/// Filters this entity's entries on both class codes. A null or empty answer gives an empty
		/// array, never null.
		/// </summary>
		public JournalSchemaCourseObject[] getCourses()
		{
			DataFilterList filter = new DataFilterList();
			filter.Add(new SingleFieldFilter("diagKlassId", this.getDiagnoseCode()));
			filter.Add(new SingleFieldFilter("interventKlassId", this.getInternvetionCode()));

			JournalEntryObject[] arrEntries = _JEM.GetData(_entityId.ToString(), filter);

			if (arrEntries == null || arrEntries.Length == 0)
				return new JournalSchemaCourseObject[0];

			List<JournalSchemaCourseObject> courses = new List<JournalSchemaCourseObject>();
			foreach (JournalEntryObject objEntry in arrEntries)
			{
				courses.Add(new JournalSchemaCourseObject(objEntry));
			}
			return courses.ToArray();
		}

		/// <summary>
		/// Virtual so subclasses can react to saves. The null-conditional call means saving works
		/// with no subscribers.
		/// </summary>
		protected virtual void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
		{
			this.JournalDataSaved?.Invoke(this, new JournalDataSavedEventArgs(journalSchemaDataObject));
		}

		#region MANAGER FUNCTIONS
		/// <summary>
		/// Returns the first in-progress course in the order getCourses yields, or null when there
		/// is none. The loop always exits on its first pass.
		/// </summary>
		public JournalSchemaCourseObject FindCourse()
		{
			JournalSchemaCourseObject[] lstCourses = getActiveCourses();

			log.DebugFormat("Found {0} courses", lstCourses.Length);

			foreach (JournalSchemaCourseObject course in lstCourses)
			{
				return course;
			}
			return null;
		}

		/// <summary>
		/// Makes sure that a course exists.
		/// </summary>
		/// <param name="title"></param>
		/// <returns></returns>
		protected JournalSchemaCourseObject PrepareCourse(string title)
		{
			// When no in-progress course exists, a new one is created with the title as its note.
			// Otherwise the title is ignored.
			JournalSchemaCourseObject course = this.FindCourse();
			if (course == null)
			{
				course = this.newCourseObject(TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, title);
			}
			return course;
		}

		/// <summary>
		/// Treats the last header of the first active course as the latest data. Returns null when
		/// there is no course or the course has no headers yet.
		/// </summary>
		public JournalSchemaDataObject FindObject()
		{
			JournalSchemaCourseObject course = this.FindCourse();
			if (course != null)
			{
				JournalSchemaDataHeaderObject[] arrHeaders = this.getHeaders(course);
				if (arrHeaders.Length > 0)
				{
					JournalSchemaDataObject schemaObj = this.getDataObject(arrHeaders[arrHeaders.Length - 1]);
					schemaObj.Header = arrHeaders[arrHeaders.Length - 1];
					return schemaObj;
				}
			}
			return null;
		}

		/// <summary>
		/// When FindObject returns null, the result is an empty data object with a course attached.
		/// If a course exists but has no headers, PrepareCourse finds that same course and creates
		/// no second one.
		/// </summary>
		public JournalSchemaDataObject EnsureObject(string title)
		{
			JournalSchemaDataObject objSchemaData = FindObject();

			if (objSchemaData == null)
			{
				objSchemaData = this.newDataObject();

				objSchemaData.Course = PrepareCourse(title);
			}
			return objSchemaData;
		}

		/// <summary>
		/// Keeps active courses that have at least one result header, which costs one getHeaders
		/// call per course.
		/// </summary>
		public IEnumerable<JournalSchemaCourseObject> FindCourses()
		{
			List<JournalSchemaCourseObject> lstActiveCourses = new List<JournalSchemaCourseObject>();
			JournalSchemaCourseObject[] lstCourses = getActiveCourses();

			log.DebugFormat("Found {0} courses", lstCourses.Length);

			foreach (JournalSchemaCourseObject course in lstCourses)
			{
				if (course != null)
				{
					if (getHeaders(course).Length > 0)
					{
						lstActiveCourses.Add(course);
					}
				}
			}
			return lstActiveCourses;
		}

		#endregion

		private static readonly ILog log 
			= LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

	}
}
