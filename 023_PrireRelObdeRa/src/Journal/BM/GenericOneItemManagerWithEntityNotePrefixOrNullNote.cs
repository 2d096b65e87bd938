/*
 * Extends the note-prefix manager so child id 0 stands for a course whose note is null. Null notes
 * skip the corrupt-note check and never match a non-zero id, and PrepareCourse creates the course
 * without a note for id 0. FindObject from the base class reaches these overrides through virtual
 * dispatch.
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
	public abstract class GenericOneItemManagerWithEntityNotePrefixOrNullNote : GenericOneItemManagerWithEntityNotePrefix
	{
		/// <summary>
		/// Holds the same prefix as the base class, whose field is private.
		/// </summary>
		private readonly string _notePrefix;

		public GenericOneItemManagerWithEntityNotePrefixOrNullNote(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM, string notePrefix)
			: base(entityId, JRM, JEM, notePrefix)
		{
			_notePrefix = notePrefix;
		}

		#region MANAGER FUNCTIONS
		/// <summary>
		/// Null notes are skipped in the corruption pass. In the matching pass, courses are tested
		/// in order. For id 0, the first course with a null note or a note of prefix plus "0" wins,
		/// whichever comes first. For other ids only the prefix form matches.
		/// </summary>
		public override JournalSchemaCourseObject FindCourse(int entityId)
		{
			JournalSchemaCourseObject[] lstCourses = getActiveCourses();

			log.DebugFormat("Found {0} courses", lstCourses.Length);

			foreach (JournalSchemaCourseObject course in lstCourses)
			{
				string note = course.getJournalEntryObject().Note;

				log.Debug("Course note = " + note);

				if (note != null)
				{
					if (note.Equals(_notePrefix) || note.StartsWith(_notePrefix + "$", StringComparison.CurrentCultureIgnoreCase))
					{
						log.Error("Invalid schema course data found on this entity. Note=" + course.getJournalEntryObject().Note);
						throw new ApplicationException("Der blev fundet en fejl i eksisterende skemas forløbs data. Kontakt system administrator.");
					}
				}
			}

			foreach (JournalSchemaCourseObject course in lstCourses)
			{
				string note = course.getJournalEntryObject().Note;

				if (entityId == 0 && note == null)
					return course;

				if (note != null && note.StartsWith(_notePrefix, StringComparison.CurrentCultureIgnoreCase) &&
					note.Replace(_notePrefix, "").Equals(Convert.ToString(entityId)))
				{
					return course;
				}
			}
			return null;
		}

		/// <summary>
		/// For child 0 the course is created with a null title, so no note is written. Every other
		/// id gets prefix plus id.
		/// </summary>
		protected override JournalSchemaCourseObject PrepareCourse(int childId)
		{
			JournalSchemaCourseObject course = this.FindCourse(childId);
			if (course == null)
			{
				if (childId != 0)
				{
					course = this.newCourseObject(TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, _notePrefix + Convert.ToString(childId));
				}
				else
				{
					course = this.newCourseObject(TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, null);
				}
			}
			return course;
		}

		/// <summary>
		/// Same steps as the base EnsureObject. FindObject and PrepareCourse here resolve to this
		/// class's FindCourse and PrepareCourse.
		/// </summary>
		public override JournalSchemaDataObject EnsureObject(int childId)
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
