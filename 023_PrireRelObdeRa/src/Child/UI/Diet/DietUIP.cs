/*
 * A diet-record form for one child, loaded off the UI thread. startFunction requires a childObject
 * argument, creates the control disabled and starts a thread running PrepareData. PrepareData
 * creates the business manager and picks a course on first use, then loads the course's headers
 * and the data of the last one. It hands off to DataReady on the UI thread, which clears and
 * refills the fields and enables the control. Save writes a new data object built from the screen
 * and reloads, and Cancel and the "DietDataSaved" notification also reload. BM, course, the
 * headers and dietData are written by worker threads and read on the UI thread.
 */
using System;
using System.Threading;
using System.ComponentModel;
using System.Reflection;
using System.Windows.Forms;

using log4net;

using PrireRel.Journal;
using PrireRel.General;
using NullableTypes;
using PrireRel.ObdeRa.District.DL;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Child.UI;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.BM.DietSchema;

namespace PrireRel.ObdeRa.Child.UI.Diet
{
	public class DietUIP : BaseUIP
	{
		static private ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

		private ctrlDiet _dietCtrl;
		/// <summary>
		/// Created on the first PrepareData run and then reused, so the course chosen then stays in
		/// use for every later reload.
		/// </summary>
		private DietBusinessManager BM;
		private ChildObject childObject;

		JournalSchemaCourseObject course = null;
		/// <summary>
		/// These three are overwritten only when a reload finds headers; when none are found, the
		/// values from the previous load remain.
		/// </summary>
		JournalSchemaDataHeaderObject createdHeader = null;
		JournalSchemaDataHeaderObject lastchangeHeader = null;
		JournalSchemaDietDataObject dietData = null;

		public DietUIP() : base()
        {
			FunctionID = "F5200";
			FunctionName = "Diet Record.";
		}

		public void PrepareData()
		{
			log.Debug("Running PrepareData");
			// The control serves as the synchronisation target, so this worker can tell whether it
			// must marshal DataReady onto the UI thread.
			ISynchronizeInvoke sync = _dietCtrl;

			if (BM == null)
			{
				log.Debug("New businessManager alliocated for child " + childObject.ChildId + " with Cpr " + childObject.Cpr);
				BM = new DietBusinessManager(childObject.ChildId, DataManagerFactory.journalInterventionResultManager, DataManagerFactory.journalEntryManager);
				JournalSchemaCourseObject[] cs = BM.getActiveCourses();
				// With no active course a new one is created as in progress, owned by the current
				// user; otherwise the first active course is used and any others are ignored.
				if (cs.Length == 0)
				{
					log.Debug("Allocating new course");
					course = BM.newCourseObject(PrireRel.Framework.Statics.TMCUser.UserId, JournalSchemaCourseObject.CourseStatus.InProgress, "Kostskema");
				}
				else
				{
					log.Debug("Using existing course. Using nr 0 of " + cs.Length);
					course = cs[0];
				}
			}

			JournalSchemaDataHeaderObject[] heads = BM.getHeaders(course);
			if (heads.Length > 0)
			{
				log.Debug("Found " + heads.Length + " headers. Using nr 0 for creation");
				createdHeader = heads[0];
				// With three headers, createdHeader is heads[0] and lastchangeHeader and the
				// loaded data both come from heads[2]. "Created" and "last changed" therefore
				// depend on the order getHeaders returns.
				lastchangeHeader = heads[heads.Length - 1];
				log.Debug("Loading dataobject for the " + (heads.Length - 1) + "'th header");

				dietData = (JournalSchemaDietDataObject)BM.getDataObject(lastchangeHeader);
			}
			else
			{
				log.Debug("No headers for this course yet");
			}

			if (sync.InvokeRequired)
			{
				log.Debug("Invoking Dataready on mainthread");
				// Invoke blocks this worker until DataReady has finished on the UI thread.
				sync.Invoke(new DataReadyFunc(DataReady), null);
			}
			else
			{
				log.Debug("Running DataReady directly");
				DataReady();
			}
		}

		private delegate void DataReadyFunc();
		public void DataReady()
		{
			log.Debug("DataReady");
			// Every field is cleared first, so when no data is loaded the form ends up blank
			// rather than showing values from an earlier load.
			_dietCtrl.TextBoxDietBreastInformulaIfYes.Text = "";
			_dietCtrl.TextBoxDietInstructionNote.Text = "";
			_dietCtrl.TextBoxDietBreastStatusBreastWithoutWeek.Text = "";
			_dietCtrl.TextBoxDietBreastStatusBreastWithoutMonth.Text = "";
			_dietCtrl.TextBoxDietBreastInformulaIfYes.Text = "";
			_dietCtrl.TextBoxDietNutritionDifficultiesIfYes.Text = "";
			_dietCtrl.TextBoxDietNutritionLaidBreastIfNo.Text = "";
			_dietCtrl.TextBoxDietNutritionExperienceIfYes.Text = "";
			_dietCtrl.textBoxDietNutritionMotherIntendIfNoWhy.Text = "";
			_dietCtrl.TextBoxDietVitaminsAccordingsIfNo.Text = "";
			_dietCtrl.CheckBoxYesNoDietNutritionMotherIntend.Value = choices.undetermined;
			_dietCtrl.CheckBoxYesNoDietNutritionExperience.Value = choices.undetermined;
			_dietCtrl.CheckBoxYesNoDietNutritionLaidBreast.Value = choices.undetermined;
			_dietCtrl.CheckBoxYesNoDietNutrionDifficulties.Value = choices.undetermined;
			_dietCtrl.CheckBoxYesNoDietVitaminAccording.Value = choices.undetermined;
			_dietCtrl.CheckBoxYesNoDietBrastStatusInfantFormula.Value = choices.undetermined;
			_dietCtrl.LabelDietCreateByHealthVisitor.Text = "";
			_dietCtrl.LabelDietCreateDateToDay.Text = "";
			_dietCtrl.LabelDietChangeByHealthVisitor.Text = "";
			_dietCtrl.LabelDietChangDateToDay.Text = "";

			if (dietData != null)
			{
				log.Debug("Setting UI fields from Object");
				_dietCtrl.TextBoxDietBreastInformulaIfYes.Text = dietData.MMEDuringHospitilzationText;
				_dietCtrl.TextBoxDietInstructionNote.Text = dietData.Text;
				// A null count shows as an empty box; otherwise the number is shown as text, e.g.
				// 3 becomes "3".
				_dietCtrl.TextBoxDietBreastStatusBreastWithoutWeek.Text = dietData.MMEWeeks.IsNull ? "" : "" + dietData.MMEWeeks.Value;
				_dietCtrl.TextBoxDietBreastStatusBreastWithoutMonth.Text = dietData.MMEMonths.IsNull ? "" : "" + dietData.MMEMonths.Value;
				_dietCtrl.TextBoxDietNutritionDifficultiesIfYes.Text = dietData.DifficultiesWithBreastfeedingText;
				_dietCtrl.TextBoxDietNutritionLaidBreastIfNo.Text = dietData.PutToBreastWithingTwoHoursText;
				_dietCtrl.TextBoxDietNutritionExperienceIfYes.Text = dietData.ExperienceWithBreastFeedingText;
				_dietCtrl.textBoxDietNutritionMotherIntendIfNoWhy.Text = dietData.MotherWantsToBreastFeedText;
				_dietCtrl.TextBoxDietVitaminsAccordingsIfNo.Text = dietData.VitaminsText;
				_dietCtrl.CheckBoxYesNoDietNutritionMotherIntend.Value = UIHelper.TristateToChoice(dietData.MotherWantsToBreastFeed);
				_dietCtrl.CheckBoxYesNoDietNutritionExperience.Value = UIHelper.TristateToChoice(dietData.ExperienceWithBreastFeeding);
				_dietCtrl.CheckBoxYesNoDietNutritionLaidBreast.Value = UIHelper.TristateToChoice(dietData.PutToBreastWithingTwoHours);
				_dietCtrl.CheckBoxYesNoDietNutrionDifficulties.Value = UIHelper.TristateToChoice(dietData.DifficultiesWithBreastfeeding);
				_dietCtrl.CheckBoxYesNoDietVitaminAccording.Value = UIHelper.TristateToChoice(dietData.Vitamins);
				_dietCtrl.CheckBoxYesNoDietBrastStatusInfantFormula.Value = UIHelper.TristateToChoice(dietData.MMEDuringHospitilzation);
				_dietCtrl.CheckBoxYesNoBreastfeedingAt8Months.NullableBoolean = dietData.BreastfeedingAt8Months;

				// Both headers are set whenever dietData is, because all three are assigned in the
				// same branch of PrepareData. The person id is looked up as a string, and a miss
				// shows "?" and logs a warning.
				DentistObject d = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID("" + createdHeader.DocumentedBy);
				if (d == null)
				{
					log.Warn("No dentist found for id " + createdHeader.DocumentedBy);
					_dietCtrl.LabelDietCreateByHealthVisitor.Text = "?";
				}
				else
				{
					_dietCtrl.LabelDietCreateByHealthVisitor.Text = d.Initials;
				}
				// Shown as two-digit day, slash, two-digit month, dash, four-digit year.
				_dietCtrl.LabelDietCreateDateToDay.Text = createdHeader.DocumentedDate.ToString("dd/MM-yyyy");

				d = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID("" + lastchangeHeader.DocumentedBy);
				if (d == null)
				{
					log.Warn("No dentist found for id " + lastchangeHeader.DocumentedBy);
					_dietCtrl.LabelDietChangeByHealthVisitor.Text = "?";
				}
				else
				{
					_dietCtrl.LabelDietChangeByHealthVisitor.Text = d.Initials;
				}
				_dietCtrl.LabelDietChangDateToDay.Text = lastchangeHeader.DocumentedDate.ToString("dd/MM-yyyy");
			}
			else
			{
				log.Debug("Object was null, so all fields are cleared");
			}

			_dietCtrl.Enabled = true;
			_dietCtrl.guiWatcher1.ContentChanged += new EventHandler(guiWatcher1_ContentChanged);
			_dietCtrl.ContentChanged += new EventHandler(_dietCtrl_ContentChanged);
			// Save and Cancel start disabled after every load; the watcher's handler enables Save
			// once the input validates.
			_dietCtrl.ButtonDietSave.Enabled = false;
			_dietCtrl.ButtonDietCancel.Enabled = false;
		}

		void guiWatcher1_ContentChanged(object sender, EventArgs e)
		{
			// Validation runs silently here, so no message boxes appear while the user is typing.
			if (ValidateInput(_dietCtrl, true))
			{
				this._dietCtrl.ButtonDietSave.Enabled = true;
			}
			else
			{
				this._dietCtrl.ButtonDietSave.Enabled = false;
			}
		}

		public bool ValidateInput(ctrlDiet ctrl, bool silent)
		{
			// The form's own validator runs first; the checks below then require a reason text for
			// each answer that needs one.
			if (!ctrl.guiValidator1.IsValid(true))
				return false;

			// derfor at de kontrol felter skal vere udfyldt_ctrl
			if (ctrl.CheckBoxYesNoDietNutritionMotherIntend.Value == choices.no)
			{
				if (ctrl.textBoxDietNutritionMotherIntendIfNoWhy.Text.Equals(""))
				{
					if (!silent)
						MessageBox.Show("Grund skal være udfyldt.");

					return false;
				}
			}

			if (ctrl.CheckBoxYesNoDietNutritionExperience.Value == choices.yes)
			{
				if (ctrl.TextBoxDietNutritionExperienceIfYes.Text.Equals(""))
				{
					if (!silent)
						MessageBox.Show("Grund skal være udfyldt.");

					return false;
				}
			}

			if (ctrl.CheckBoxYesNoDietNutritionLaidBreast.Value == choices.no)
			{
				if (ctrl.TextBoxDietNutritionLaidBreastIfNo.Text.Equals(""))
				{
					if (!silent)
						MessageBox.Show("Grund skal være udfyldt.");

					return false;
				}
			}

			if (ctrl.CheckBoxYesNoDietNutrionDifficulties.Value == choices.yes)
			{
				if (ctrl.TextBoxDietNutritionDifficultiesIfYes.Text.Equals(""))
				{
					if (!silent)
						MessageBox.Show("Grund skal være udfyldt.");

					return false;
				}
			}

			// The month and week values must also fit the child's current age.
			if (!ValidateDietBreastStatus(this.childObject, ctrl.TextBoxDietBreastStatusBreastWithoutMonth.Text, ctrl.TextBoxDietBreastStatusBreastWithoutWeek.Text, silent))
			{
				return false;
			}

			return true;
		}

		/// <summary>
		/// Both fields empty passes, because the values are optional. If either is filled, both
		/// must parse as ints, both must be non-negative and weeks at most 4. Then the input may
		/// not exceed the child's age: if MonthsBetween gives 5 and WeeksBetween gives 1.5, then
		/// 5/2 passes, 5/3 fails (3 &gt; ceiling 2), 6/0 fails and 4/4 passes.
		/// </summary>
		public static bool ValidateDietBreastStatus(ChildObject childObject, string month, string week, bool silent)
		{
			// Filling only the week still leaves the month empty, and the month then fails
			// TryParse and is rejected.
			if (!month.Equals("") || !week.Equals(""))
			{
				int iMonth;
				if (!int.TryParse(month, out iMonth))
				{
					if (!silent)
						MessageBox.Show("Måned feltet skal være udfyldt med et tal.");

					return false;
				}

				if (iMonth < 0) //Denne validering tør vi ikke slette. Der kan godt komme fejl ved birthDate beregninger.
				{
					if (!silent)
						MessageBox.Show("Måned feltet kan ikke være negativt.");

					return false;
				}

				int iWeek;
				if (!int.TryParse(week, out iWeek))
				{
					if (!silent)
						MessageBox.Show("Uge feltet skal være udfyldt med et tal.");

					return false;
				}

				if (iWeek < 0)
				{
					if (!silent)
						MessageBox.Show("Uge feltet kan ikke være negativt.");

					return false;
				}

				if (iWeek > 4)
				{
					if (!silent)
						MessageBox.Show("Uge feltet kan maximalt indeholde værdien 4.");

					return false;
				}

				int barnetsAlderIMåneder = PrireRel.Framework.AgeCalculator.MonthsBetween(childObject.birthDate, DateTime.Now);
				// These are the weeks left over after the whole months, measured from birth date
				// plus those months up to now.
				double barnetsAlderIUgerJustetForMåned = PrireRel.Framework.AgeCalculator.WeeksBetween(childObject.birthDate.AddMonths(barnetsAlderIMåneder), DateTime.Now);
				string message = "Måned & uge feltets samlede værdi er ugyldig i forhold til barnets alder.";

				if (iMonth > barnetsAlderIMåneder)
				{
					if (!silent)
						MessageBox.Show(message);

					return false;
				}

				if ((iMonth == barnetsAlderIMåneder) && (iWeek > Math.Ceiling(barnetsAlderIUgerJustetForMåned)))
				{
					if (!silent)
						MessageBox.Show(message);

					return false;
				}
			}

			return true;
		}

		override public void startFunction(FunctionArguments args)
		{
			log.Debug("Starting function " + FunctionID + " - " + FunctionName);
			// A missing key and a null value are both rejected before the cast.
			if (!args.Contains("childObject"))
				throw new InvalidOperationException("Expected parameter: childObject");
			if (args["childObject"] == null)
				throw new InvalidOperationException("Expected parameter: childObject");
			childObject = (ChildObject)args["childObject"];

			_dietCtrl = new ctrlDiet();
			_dietCtrl.Enabled = false;
			this.MainControl = _dietCtrl;
			_dietCtrl.Save += new EventHandler(_dietCtrl_Save);
			_dietCtrl.Cancel += new EventHandler(_dietCtrl_Cancel);

			// Data is loaded off the UI thread. The control stays disabled until DataReady enables
			// it.
			// The handle must exist before the worker starts so that InvokeRequired is reliable.
			IntPtr handle = _dietCtrl.Handle;
			new Thread(new ThreadStart(PrepareData)).Start();
		}

		private delegate void disableControlDelegate();
		/// <summary>
		/// Calls itself again on the UI thread when reached from another thread, so it can be
		/// called from any thread.
		/// </summary>
		private void disableControl()
		{
			if (_dietCtrl.InvokeRequired)
			{
				_dietCtrl.Invoke(new disableControlDelegate(disableControl));
			}
			else
			{
				_dietCtrl.Enabled = false;
			}
		}

		/// <summary>
		/// Returns false if any of the four breastfeeding answers is undetermined or don't-know.
		/// The vitamins and formula answers are not checked.
		/// </summary>
		private bool IsDietInfoOk(JournalSchemaDietDataObject dd)
		{
			if (UIHelper.TristateToChoice(dd.MotherWantsToBreastFeed) == choices.undetermined || UIHelper.TristateToChoice(dd.MotherWantsToBreastFeed) == choices.dontknow)
				return false;

			if (UIHelper.TristateToChoice(dd.ExperienceWithBreastFeeding) == choices.undetermined || UIHelper.TristateToChoice(dd.ExperienceWithBreastFeeding) == choices.dontknow)
				return false;

			if (UIHelper.TristateToChoice(dd.PutToBreastWithingTwoHours) == choices.undetermined || UIHelper.TristateToChoice(dd.PutToBreastWithingTwoHours) == choices.dontknow)
				return false;

			if (UIHelper.TristateToChoice(dd.DifficultiesWithBreastfeeding) == choices.undetermined || UIHelper.TristateToChoice(dd.DifficultiesWithBreastfeeding) == choices.dontknow)
				return false;

			return true;
		}

		override public void startFunction()
		{
			// Only the overload that takes arguments can start this screen.
			throw new InvalidOperationException("This schema must be started with at least a childObject");
		}

		/// <summary>
		/// Used only in Save, and only when debug logging is on.
		/// </summary>
		private void logField(TextBox tb) { log.Debug(tb.Name + " : " + tb.Text); }
		private void logField(PrireRel.ObdeRa.Controls.CheckBoxYesNo ctrl) { log.Debug(ctrl.Name + " + " + ctrl.Value); }

		void _dietCtrl_ContentChanged(object sender, EventArgs e)
		{
			// Passes the data last loaded, which is null when the course has no headers yet.
			_dietCtrl.ConfigureSchemaSaveOption(this.dietData, true);
		}

		public override bool Save()
		{
			// The base result is ignored, and this method goes on to save regardless.
			base.Save();
			log.Debug("User called 'Save'");
			// A fresh object from the business manager is filled rather than the loaded dietData,
			// and it is tied to the current course.
			JournalSchemaDietDataObject dd = (JournalSchemaDietDataObject)BM.newDataObject();
			dd.Course = course;
			log.Debug("Filling object from screen");
			if (log.IsDebugEnabled)
			{
				log.Debug("=====================================");
				logField(_dietCtrl.TextBoxDietBreastInformulaIfYes);
				logField(_dietCtrl.TextBoxDietInstructionNote);
				logField(_dietCtrl.TextBoxDietBreastStatusBreastWithoutWeek);
				logField(_dietCtrl.TextBoxDietBreastStatusBreastWithoutMonth);
				logField(_dietCtrl.TextBoxDietNutritionDifficultiesIfYes);
				logField(_dietCtrl.TextBoxDietNutritionLaidBreastIfNo);
				logField(_dietCtrl.TextBoxDietNutritionExperienceIfYes);
				logField(_dietCtrl.textBoxDietNutritionMotherIntendIfNoWhy);
				logField(_dietCtrl.TextBoxDietVitaminsAccordingsIfNo);
				logField(_dietCtrl.CheckBoxYesNoDietNutritionMotherIntend);
				logField(_dietCtrl.CheckBoxYesNoDietNutritionExperience);
				logField(_dietCtrl.CheckBoxYesNoDietNutritionLaidBreast);
				logField(_dietCtrl.CheckBoxYesNoDietNutrionDifficulties);
				logField(_dietCtrl.CheckBoxYesNoDietVitaminAccording);
				logField(_dietCtrl.CheckBoxYesNoDietBrastStatusInfantFormula);
				logField(_dietCtrl.CheckBoxYesNoBreastfeedingAt8Months);
			}

			//Breast Weeks
			if (_dietCtrl.TextBoxDietBreastStatusBreastWithoutWeek.Text != "")
				dd.MMEWeeks = new NullableInt32(int.Parse(_dietCtrl.TextBoxDietBreastStatusBreastWithoutWeek.Text));
			else
				dd.MMEWeeks = NullableInt32.Null;

			//Breast Months
			if (_dietCtrl.TextBoxDietBreastStatusBreastWithoutMonth.Text != "")
				dd.MMEMonths = new NullableInt32(int.Parse(_dietCtrl.TextBoxDietBreastStatusBreastWithoutMonth.Text));
			else
				dd.MMEMonths = NullableInt32.Null;

			dd.MMEDuringHospitilzationText = _dietCtrl.TextBoxDietBreastInformulaIfYes.Text;
			dd.Text = _dietCtrl.TextBoxDietInstructionNote.Text;
			dd.DifficultiesWithBreastfeedingText = _dietCtrl.TextBoxDietNutritionDifficultiesIfYes.Text;
			dd.PutToBreastWithingTwoHoursText = _dietCtrl.TextBoxDietNutritionLaidBreastIfNo.Text;
			dd.ExperienceWithBreastFeedingText = _dietCtrl.TextBoxDietNutritionExperienceIfYes.Text;
			dd.MotherWantsToBreastFeedText = _dietCtrl.textBoxDietNutritionMotherIntendIfNoWhy.Text;
			dd.VitaminsText = _dietCtrl.TextBoxDietVitaminsAccordingsIfNo.Text;
			dd.MotherWantsToBreastFeed = UIHelper.ChoiceToTristate(_dietCtrl.CheckBoxYesNoDietNutritionMotherIntend.Value);
			dd.ExperienceWithBreastFeeding = UIHelper.ChoiceToTristate(_dietCtrl.CheckBoxYesNoDietNutritionExperience.Value);
			dd.PutToBreastWithingTwoHours = UIHelper.ChoiceToTristate(_dietCtrl.CheckBoxYesNoDietNutritionLaidBreast.Value);
			dd.DifficultiesWithBreastfeeding = UIHelper.ChoiceToTristate(_dietCtrl.CheckBoxYesNoDietNutrionDifficulties.Value);
			dd.Vitamins = UIHelper.ChoiceToTristate(_dietCtrl.CheckBoxYesNoDietVitaminAccording.Value);
			dd.MMEDuringHospitilzation = UIHelper.ChoiceToTristate(_dietCtrl.CheckBoxYesNoDietBrastStatusInfantFormula.Value);
			dd.BreastfeedingAt8Months = _dietCtrl.CheckBoxYesNoBreastfeedingAt8Months.NullableBoolean;

			log.Debug("Saving data");
			// After saving, the control is disabled and PrepareData reloads, so the header just
			// written becomes the last-change header.
			BM.save(dd);

			log.Debug("Reload everything");
			this._dietCtrl.Enabled = false;
			new Thread(new ThreadStart(PrepareData)).Start();

			// Returns true whenever BM.save returns normally; exceptions from save propagate to
			// the caller.
			return true;
		}

		void _dietCtrl_Save(object sender, EventArgs e)
		{
			this.Save();
		}
		void _dietCtrl_Cancel(object sender, EventArgs e)
		{
			log.Debug("User called 'Cancel'");

			// Cancel discards the edits by reloading the stored data, keeping the control disabled
			// until DataReady runs.
			this._dietCtrl.Enabled = false;
			log.Debug("Reload everything");
			new Thread(new ThreadStart(PrepareData)).Start();
		}

		public override void Dispose()
		{
			base.Dispose();
		}

		public override void NotifyEnvironmentChange(FunctionArguments args)
		{
			base.NotifyEnvironmentChange(args);

			// Any arguments containing this key trigger a reload; the control is disabled first
			// through disableControl because this may run off the UI thread.
			if (args.Contains("DietDataSaved"))
			{
				log.Debug("Got message from outside telling us that Diet data has been saved. Now calling PrepareData function to do the refresh.");
				disableControl();

				new Thread(new ThreadStart(PrepareData)).Start();
			}
		}

	}
}
