/*
 * Lets one entity hold several courses, each told apart by a note of the form prefix plus a child
 * id. Finding, preparing and ensuring data all take that child id. Before matching, every active
 * course note is checked, and a note equal to the bare prefix or starting with prefix plus "$"
 * stops the lookup with an error for the user.
 */
using System;
using System.Reflection;
using log4net;
using PrireRel.Journal;
using static PrireRel.Framework.Statics;

namespace PrireRel.ObdeRa.Journal.BM
{
	/// <summary>
	/// Manager klasse til at finde, modificere og rette i journalskema representationer.
	/// </summary>
	public abstract class GenericOneItemManagerWithEntityNotePrefix : GenericOneItemManager
	{
		/// <summary>
		/// The note prefix, as passed to the constructor.
		/// </summary>
		private readonly string _notePrefix;

		public GenericOneItemManagerWithEntityNotePrefix(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM, string notePrefix)
			: base(entityId, JRM, JEM)
		{
			_notePrefix = notePrefix;
		}

		#region MANAGER FUNCTIONS
		/// <summary>
		/// Makes two passes over the active courses. The first throws ApplicationException if any
		/// note is exactly the prefix or starts with prefix plus "$", ignoring case. The second
		/// returns the first course whose note starts with the prefix and equals the id text once
		/// every occurrence of the prefix is removed. For example, with prefix "X-" and id 12, the
		/// note "X-12" becomes "12" and matches. The parameter is a child id, not _entityId.
		/// </summary>
		public virtual JournalSchemaCourseObject FindCourse(int entityId)
		{
			JournalSchemaCourseObject[] lstCourses = getActiveCourses();

			log.DebugFormat("Found {0} courses", lstCourses.Length);

			foreach (JournalSchemaCourseObject course in lstCourses)
			{
				log.Debug("Course note = " + course.getJournalEntryObject().Note);

				if (course.getJournalEntryObject().Note.Equals(_notePrefix) ||
					course.getJournalEntryObject().Note.StartsWith(_notePrefix + "$", StringComparison.CurrentCultureIgnoreCase))
				{
					log.Error("Invalid schema course data found on this entity. Note=" + course.getJournalEntryObject().Note);
					throw new ApplicationException("Der blev fundet en fejl i eksisterende skemas forløbs data. Kontakt system administrator.");
				}
			}
			
			foreach (JournalSchemaCourseObject course in lstCourses)
			{
				if (course.getJournalEntryObject().Note.StartsWith(_notePrefix, StringComparison.CurrentCultureIgnoreCase) &&
					course.getJournalEntryObject().Note.Replace(_notePrefix, "").Equals(Convert.ToString(entityId)))
				{
					return course;
				}
			}
			return null;
		}

		/// <summary>
		/// The note is written as prefix plus the id, the exact form FindCourse matches. With
		/// prefix "X-" and id 12 it is "X-12".
		/// </summary>
		protected virtual JournalSchemaCourseObject PrepareCourse(int childId)
		{
			JournalSchemaCourseObject course = this.FindCourse(childId);
			if (course == null)
			{
				course = this.newCourseObject(TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, _notePrefix + Convert.ToString(childId));
			}
			return course;
		}

		/// <summary>
		/// Same as the base FindObject, but for the course of the given child.
		/// </summary>
		public JournalSchemaDataObject FindObject(int childId)
		{
			JournalSchemaCourseObject course = this.FindCourse(childId);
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
		/// When nothing is found, returns an empty data object attached to the child's existing or
		/// new course.
		/// </summary>
		public virtual JournalSchemaDataObject EnsureObject(int childId)
		{
			JournalSchemaDataObject objSchemaData = FindObject(childId);
			if (objSchemaData == null)
			{
				objSchemaData = this.newDataObject();
				objSchemaData.Course = PrepareCourse(childId);
			}
			return objSchemaData;
		}
		#endregion

		private static readonly log4net.ILog log
			= log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
	}
}
