/*
 * Runs the development chart function for one child. startFunction takes the child from its
 * arguments, sets up the two business managers, builds the three pages and the footer, attaches
 * the event handlers and calls loadData. loadData fills every visit and BOEL column from storage
 * and resets all editing state. Picking a visit sets _editVisit and starting BOEL input sets
 * _editBOEL. Save validates and stores whichever is set, then calls loadData again, as Cancel
 * does.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using log4net;
using System.Reflection;
using PrireRel.Journal;
using PrireRel.ObdeRa.Child.BM.BOEL;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Framework;
using static PrireRel.ObdeRa.Framework.Statics;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
	/// <summary>
	/// Shows the development chart: the three chart pages in one scrolling control with the Save
	/// and Cancel buttons below. One visit column (A1 to D1) is edited at a time, and each save
	/// stores a new data object for that visit. A BOEL test not stored yet can be filled in and
	/// saved with the same Save button.
	/// </summary>
	public class DevelopmentChartUIP : ChildSchemaUIP
	{
		private static readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		public DevelopmentChartUIP()
		{
			FunctionID = "F5300";
			FunctionName = "Development Chart";
		}

		private DevelopmentChartControl _ctrl;
		private ctrlDevChartPage1 _page1;
		private ctrlDevChartPage2 _page2;
		private ctrlDevChartPage3 _page3;
		private ctrlBottomNonScroller _bottom;
		private ChildObject _objChild;
		private DevelopmentSchemaBusinessManager _BM;
		private JournalSchemaCourseObject _theCourse;
		/// <summary>
		/// Holds the documented date of each visit's saved header. A visit missing here has never
		/// been saved and can always be opened for editing.
		/// </summary>
		private Dictionary<enumVisitationType, DateTime> _savedDates = new Dictionary<enumVisitationType, DateTime>();
		/// <summary>
		/// The visit column open for input, or null when none is open; it is set when editing
		/// starts and cleared by loadData.
		/// </summary>
		private enumVisitationType? _editVisit;
		private BOELBusinessManager _BOELBM;
		private JournalSchemaCourseObject _BOELCourse;
		/// <summary>
		/// The BOEL types read back from storage. Its count decides whether new BOEL input may
		/// start, and its contents decide which type is opened.
		/// </summary>
		private List<enumBOELType> _savedBOEL = new List<enumBOELType>();
		private enumBOELType? _editBOEL;

		public override void startFunction()
		{
			// Passes null, which the overload below rejects with InvalidOperationException, so the
			// child must come in through FunctionArguments.
			this.startFunction(null);
		}

		public override void startFunction(FunctionArguments args)
		{
			if (args == null || args.Count == 0 || args["child"] == null)
			{
				throw new System.InvalidOperationException("Cannot call the development chart without a child object");
			}
			this._objChild = (ChildObject)args["child"];
			// A business manager passed in is used as it is; otherwise one is built for the child
			// from the factory's data managers. The BOEL manager below is always built here.
			if (args.Contains("businessManager") && args["businessManager"] != null)
			{
				this._BM = (DevelopmentSchemaBusinessManager)args["businessManager"];
			}
			else
			{
				this._BM = new DevelopmentSchemaBusinessManager(this._objChild.ChildId, PrireRel.ObdeRa.Data.DataManagerFactory.journalInterventionResultManager, PrireRel.ObdeRa.Data.DataManagerFactory.journalEntryManager);
			}
			this._BOELBM = new BOELBusinessManager(this._objChild.ChildId, PrireRel.ObdeRa.Data.DataManagerFactory.journalInterventionResultManager, PrireRel.ObdeRa.Data.DataManagerFactory.journalEntryManager);

			_ctrl = new DevelopmentChartControl();
			_page1 = new ctrlDevChartPage1();
			_page2 = new ctrlDevChartPage2();
			_page3 = new ctrlDevChartPage3();
			_bottom = new ctrlBottomNonScroller();
			_ctrl.AddScrollablePage(_page1);
			_ctrl.AddScrollablePage(_page2);
			_ctrl.AddScrollablePage(_page3);
			_ctrl.AddNonScrollingFooter(_bottom);
			this.MainControl = _ctrl;

			_page1.VisitationSelectedForEditing += new ctrlDevChartPage1.EditVisitationEventHandler(page1_VisitationSelectedForEditing);
			_page1.EditVisitation += new ctrlDevChartPage1.EditVisitationEventHandler(page1_EditVisitation);
			_bottom.Save += new ctrlBottomNonScroller.VisitationEventHandler(bottom_Save);
			_bottom.Cancel += new ctrlBottomNonScroller.VisitationEventHandler(bottom_Cancel);
			_page3.BOELEditingStarted += new ctrlDevChartPage3.BOELEditingEventHandler(page3_BOELEditingStarted);

			loadData();
		}

		/// <summary>
		/// Fills every visit column: first from a new data object of that visit, which clears it,
		/// then from the saved headers in order, so the last save of a visit is what shows.
		/// </summary>
		private void loadData()
		{
			// Only the first active course is used. With none, a new in-progress course object is
			// made, and Save later attaches it to each stored data object.
			JournalSchemaCourseObject[] courses = _BM.getActiveCourses();
			if (courses.Length == 0)
			{
				_theCourse = _BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Udviklingsskema");
			}
			else
			{
				_theCourse = courses[0];
			}

			_savedDates.Clear();
			foreach (enumVisitationType visit in Enum.GetValues(typeof(enumVisitationType)))
			{
				fillPages((JournalSchemaDevelopmentSchemaDataObject)_BM.newDataObject(visit), visit);
			}
			foreach (JournalSchemaDataHeaderObject header in _BM.getHeaders(_theCourse))
			{
				JournalSchemaDevelopmentSchemaDataObject obj = (JournalSchemaDevelopmentSchemaDataObject)_BM.getDataObject(header);
				// Objects that cannot be read or carry no visit type are skipped, so they neither
				// fill a column nor add a saved date.
				if (obj != null && obj.DevelopmentSchemaVisitationTypes.HasValue)
				{
					fillPages(obj, obj.DevelopmentSchemaVisitationTypes.Value);
					// The date is overwritten for each header, so it ends as the date of the last
					// header for the visit that getHeaders returns.
					_savedDates[obj.DevelopmentSchemaVisitationTypes.Value] = header.DocumentedDate;
				}
			}
			foreach (enumVisitationType visit in Enum.GetValues(typeof(enumVisitationType)))
			{
				allowVisitationEdit(visit, false);
			}

			// The BOEL tests have their own course; each saved test is shown in its column.
			courses = _BOELBM.getActiveCourses();
			if (courses.Length == 0)
			{
				_BOELCourse = _BOELBM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "BOEL");
			}
			else
			{
				_BOELCourse = courses[0];
			}
			_savedBOEL.Clear();
			foreach (JournalSchemaDataHeaderObject header in _BOELBM.getHeaders(_BOELCourse))
			{
				JournalSchemaBOELDataObject obj = (JournalSchemaBOELDataObject)_BOELBM.getDataObject(header);
				if (obj != null)
				{
					_page3.fillGUI(obj, obj.BOELTypeAsEnum);
					_savedBOEL.Add(obj.BOELTypeAsEnum);
				}
			}
			_page3.enableBOELTextBoxColumn(enumBOELType.BOEL_1, false);
			_page3.enableBOELTextBoxColumn(enumBOELType.BOEL_2, false);
			_editBOEL = null;
			// New BOEL input is offered only while fewer than two tests are stored: with none or
			// one saved it is allowed, and with BOEL_1 and BOEL_2 both saved it is not.
			_page3.AllowBOELEditing = _savedBOEL.Count < 2;

			_editVisit = null;
			// Resets the visit editing state: a column can be picked again, none counts as
			// editable until page1_VisitationSelectedForEditing checks it, and Save and Cancel
			// stay off.
			_page1.EnableVisitEditing = true;
			_page1.SelectedVisitCanBeEdited = false;
			_page1.ClearErrors();
			_bottom.EnableSaveCancel(false);
			this.HasChanges = false;
		}

		private void fillPages(JournalSchemaDevelopmentSchemaDataObject obj, enumVisitationType visit)
		{
			_page1.fillGUI(obj, visit);
			_page2.fillGUI(obj, visit);
			_page3.fillGUI(obj, visit);
		}

		private void allowVisitationEdit(enumVisitationType visit, bool allow)
		{
			_page1.AllowVisitationEdit(visit, allow);
			_page2.AllowVisitationEdit(visit, allow);
			_page3.AllowVisitationEdit(visit, allow);
		}

		public override bool Save()
		{
			base.Save();
			// With neither a visit nor a BOEL test open there is nothing to store, so false is
			// returned without any message.
			if (!_editVisit.HasValue && !_editBOEL.HasValue)
			{
				return false;
			}
			// A visit must pass all three pages and an open BOEL test must pass its own check. If
			// either fails neither is stored, so a save never stores only half of the input.
			if ((_editVisit.HasValue && (!_page1.IsValid(_editVisit.Value) || !_page2.IsValid(_editVisit.Value) || !_page3.IsValid(_editVisit.Value)))
				|| (_editBOEL.HasValue && !_page3.IsBOELValid(_editBOEL.Value)))
			{
				TMCStatusMessageHandler.Info("Udviklingsskemaet er IKKE gemt", true);
				MessageBox.Show("Skemaet er ikke komplet udfyldt - og kan derfor ikke gemmes.");
				return false;
			}

			if (_editVisit.HasValue)
			{
				enumVisitationType visit = _editVisit.Value;
				// A new object is built on every save, never the loaded one, and each page writes
				// its part of the visit into it.
				JournalSchemaDevelopmentSchemaDataObject obj = (JournalSchemaDevelopmentSchemaDataObject)_BM.newDataObject(visit);
				obj.Course = _theCourse;
				obj.hasChanges = true;
				_page1.fillDataObj(obj, visit);
				_page2.fillDataObj(obj, visit);
				_page3.fillDataObj(obj, visit);
				_BM.save(obj);
			}
			if (_editBOEL.HasValue)
			{
				// newDataObject takes no type here; the test type comes from _editBOEL through
				// page 3's fillDataObj.
				JournalSchemaBOELDataObject obj = (JournalSchemaBOELDataObject)_BOELBM.newDataObject();
				obj.Course = _BOELCourse;
				obj.hasChanges = true;
				_page3.fillDataObj(obj, _editBOEL.Value);
				_BOELBM.save(obj);
			}

			// Reloading closes the open column and the BOEL input and clears HasChanges, so the
			// screen shows what was just stored.
			loadData();
			TMCStatusMessageHandler.Info("Udviklingsskemaet blev gemt", true);
			OnObjectPush(this, new ObjectPushEventArgs((int)UITask.ObjectStatus.DataSaved, new FunctionArguments()));
			return true;
		}

		#region Event handlers

		/// <summary>
		/// A visit saved earlier can be edited only within the journal's edit window; a visit not
		/// saved yet can always be started.
		/// </summary>
		private void page1_VisitationSelectedForEditing(enumVisitationType visit)
		{
			_page1.SelectedVisitCanBeEdited = !_savedDates.ContainsKey(visit) || UIHelper.AllowJournalEdit(_savedDates[visit]);
		}

		private void page1_EditVisitation(enumVisitationType visit)
		{
			// Only one column is open at a time: the previous one is locked before the chosen one
			// is unlocked.
			if (_editVisit.HasValue)
			{
				allowVisitationEdit(_editVisit.Value, false);
			}
			_editVisit = visit;
			allowVisitationEdit(visit, true);
			_page1.EnableVisitEditing = false;
			_bottom.EnableSaveCancel(true);
			this.HasChanges = true;
		}

		/// <summary>
		/// Opens the first BOEL test not saved yet for input.
		/// </summary>
		private void page3_BOELEditingStarted()
		{
			// For example, with nothing saved BOEL_1 opens, with BOEL_1 saved BOEL_2 opens, and
			// with only BOEL_2 saved BOEL_1 opens.
			_editBOEL = _savedBOEL.Contains(enumBOELType.BOEL_1) ? enumBOELType.BOEL_2 : enumBOELType.BOEL_1;
			_page3.enableBOELTextBoxColumn(_editBOEL.Value, true);
			_page3.AllowBOELEditing = false;
			_bottom.EnableSaveCancel(true);
			this.HasChanges = true;
		}

		private void bottom_Save()
		{
			this.Save();
		}

		private void bottom_Cancel()
		{
			// Cancel drops all typed input by reloading every column from storage, which also
			// resets all editing state.
			loadData();
		}

		#endregion
	}
}
