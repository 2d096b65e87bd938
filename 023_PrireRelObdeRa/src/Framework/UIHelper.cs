using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using PrireRel.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Person.DL;

namespace PrireRel.ObdeRa.Framework {
	/// <summary>
	/// Stateless helpers; every member is static.
	/// </summary>
	public class UIHelper {
		//this is probably a bit dirty.
		public const string CONST_PUSH_ARGUMENT_PARENTWELFARE_MOTHER_DATA_SAVED = "ParentWelfareMotherDataSaved";
		public const string CONST_PUSH_ARGUMENT_PARENTWELFARE_FATHER_DATA_SAVED = "ParentWelfareFatherDataSaved";

		public const string CONST_PUSH_ARGUMENT_CREATE_MESSSAGE = "createMessage";

		public const string CONST_PUSH_CLASS_REQUEST_REFRESH = "classRequestRefresh";
		private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

		/// <summary>
		/// Depth-first pre-order: each control comes before its descendants. The input must contain
		/// only Control items, or the cast in the foreach throws.
		/// </summary>
		public static List<System.Windows.Forms.Control> GetAllControls(IList ctrls) {
			List<System.Windows.Forms.Control> all = new List<System.Windows.Forms.Control>();

			foreach (System.Windows.Forms.Control ctrl in ctrls) {
				all.Add(ctrl);
				List<System.Windows.Forms.Control> subCtrls = GetAllControls(ctrl.Controls);
				all.AddRange(subCtrls);
			}

			return all;
		}

		public static bool SearchPerformanceWarningContinueAnyway() {
			//Show warning
			if (MessageBox.Show("Du har valgt at søge på kun ganske få kriterier, søgningen kan derfor tage lang tid. Ønsker du at angive flere kriterier før søgningen foretages?", "Advarsel", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) == DialogResult.Yes) {
				return false;
			}
			return true;
		}


		/// <summary>
		/// Formats a generic age string
		/// </summary>
		/// <param name="cpr">CPR in string format</param>
		/// <returns>returns formatted age string.</returns>
		public static string CalcAge(string cpr) {
			string strAge = string.Empty;

			try {
				DateTime dtCprDate = AgeCalculator.CprToDate(cpr);
				DateTime todaysDate = DateTime.Now;

				int years = AgeCalculator.YearsBetween(dtCprDate, todaysDate);
				// Months left over after whole years, in the range 0 to 11.
				int months = AgeCalculator.MonthsBetween(dtCprDate, todaysDate) % 12;
				
				if (years == 0) {
					int weeks;
					// Whole weeks since the last monthly birthday day. Example: birth on the 28th
					// of a 31-day month, today the 10th gives (10 + 31 - 28) / 7 = 1 week.
					if (todaysDate.Day >= dtCprDate.Day) {
						weeks = (todaysDate.Day - dtCprDate.Day) / 7;
					} else {
						// Uses the day count of the birth month, not of the previous month, so the
						// result is approximate across month boundaries.
						weeks = (todaysDate.Day + (DateTime.DaysInMonth(dtCprDate.Year, dtCprDate.Month) - dtCprDate.Day)) / 7;
					}
					strAge = String.Format("{0} mdr og {1} u", months, weeks);
				} else {
					strAge = String.Format("{0} år og {1} {2}", years, months, (months == 1 ? "md" : "mdr"));
				}
			} catch (Exception) {
				// Any failure, such as an unparseable cpr, gives a placeholder text instead of
				// throwing to the UI.
				strAge = "? år og ? mdr";
			}

			return strAge;
		}

		/// <summary>
		/// Converts a choice value to a corresponding tristate value
		/// </summary>
		/// <param name="choice">choice value to convert</param>
		/// <returns>int tristate value</returns>
		public static int ChoiceToTristate(choices choice) {
			// Mapping yes=1, no=0, anything else=2; TristateToChoice reverses it, but a non-yes/no
			// choice comes back as dontknow.
			switch (choice) {
				case choices.yes:
					return 1;
				case choices.no:
					return 0;
				default:
					return 2;
			}
		}

		public static choices TristateToChoice(int tristate) {
			switch (tristate) {
				case 0:
					return choices.no;
				case 1:
					return choices.yes;
				case 2:
					return choices.dontknow;
				default:
					// Values outside 0 to 2 map to undetermined.
					return choices.undetermined;
			}
		}

		/// <summary>
		/// Resets all values of child controls
		/// </summary>
		/// <param name="control">the control containing the controls that should be reset</param>
		public static void ResetChildControlValues(Control control) {
			foreach (Control uc in control.Controls) {
				// Children are reset before the control itself is tested, so a container that is
				// also a TextBox or CheckBox is handled too.
				if (uc.HasChildren) ResetChildControlValues(uc);
				if (uc is TextBox) ((TextBox)uc).Text = "";
				if (uc is CheckBox) ((CheckBox)uc).Checked = false;
			}
		}

		/// <summary>
		/// Zeros out any checked CheckBoxes that's a sibling of the input checkbox
		/// </summary>
		/// <param name="checkBox">input checkbox</param>
		public static void EnsureOnlyOneCheckBoxChecked(CheckBox checkBox) {
			if (checkBox.Parent != null) {
				// Only direct siblings are cleared; checkboxes inside nested containers are left
				// as they are.
				foreach (Control c in checkBox.Parent.Controls) {
					if (c is CheckBox && c != checkBox) {
						((CheckBox)c).Checked = false;
					}
				}
			}
		}

		/// <summary>
		/// Finds recursively all subcontrols of given type in a control
		/// </summary>
		/// <param name="control">Control to search in</param>
		/// <param name="type">Type to search for</param>
		/// <returns>List of found controls</returns>
		public static IEnumerable<Control> GetAllSubControlsByType(Control control, Type type) {
			var controls = control.Controls.Cast<Control>();

			// Matches subclasses through IsAssignableFrom. Descendants come before direct
			// children, and the result is lazy, so it is evaluated again on every enumeration.
			return controls.SelectMany(ctrl => GetAllSubControlsByType(ctrl, type))
									  .Concat(controls)
									  .Where(c => type.IsAssignableFrom(c.GetType()));
		}

		/// <summary>
		/// Finds recursively all subcontrols in a control
		/// </summary>
		/// <param name="control">Control to search in</param>
		/// <returns>List of found controls</returns>
		public static IEnumerable<Control> GetAllSubControls(Control control) {
			var controls = control.Controls.Cast<Control>();

			return controls.SelectMany(ctrl => GetAllSubControls(ctrl))
									  .Concat(controls);
		}

		/// <summary>
		/// Returns the dentist initials for given id.
		/// </summary>
		/// <param name="personId">Id of the dentist</param>
		/// <returns>Initials for the dentist, ? if not found</returns>
		public static string GetPersonInitials(int personId) {
			
			// The id is passed as a string; the cast throws if the data manager returns a
			// different type.
			PersonObject dentist = (PersonObject)DataManagerFactory.personDataManager.GetObjectByID(personId.ToString());
			
			if (dentist == null) {
				log.Warn("No dentist found for id " + personId);
				return "?";
			}
			return dentist.Initials;
		}

		/// <summary>
		/// Finds recursively all subcontrols of given type in a control
		/// </summary>
		/// <param name="control">Control to search in</param>
		/// <param name="type">Type to search for</param>
		/// <returns>List of found controls</returns>
		public static IEnumerable<Control> GetControlsOfType(Control control, Type type)
		{
			var controls = control.Controls.Cast<Control>();

			// Exact type match only, unlike GetAllSubControlsByType, which also matches
			// subclasses.
			return controls.SelectMany(ctrl => GetControlsOfType(ctrl, type))
									  .Concat(controls)
									  .Where(c => c.GetType() == type);
		}

		internal static bool AllowJournalEdit(DateTime dateTime)
		{
			// Editing is allowed for less than 24 hours from the given time, measured against
			// local time; future times are always allowed.
			return DateTime.Now.Subtract(dateTime).TotalHours < 24; 
		}
	}
}
