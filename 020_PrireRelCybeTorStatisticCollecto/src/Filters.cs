/*
 * Selects journal items for statistic modules by SKS code, by the status code of an item's current
 * or first status, and by whether that status falls in the run's year and month. SksMatch and
 * InCurrentMonth are the shared tests. The list builders walk the diagnoses, interventions and
 * materials of a ContinuationBusinessManager and return the items that pass as JournalBaseItem.
 * The two age checks compare a patient's age in months at a given date against a threshold.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Xml.XPath;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Patient.DL;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.Journal.BM.Model.Status;
using PrireRel.Data;
using PrireRel.Configuration;
using PrireRel.Framework;

namespace PrireRel.CybeTor.StatisticCollector {
	/// <summary>
	/// Filters are general methods that can be used by multiple statistic modules.
	/// </summary>
	internal static class Filters {

		/// <summary>
		/// Is the status date within the current month as part of the live statistical view?
		/// </summary>
		/// <param name="statusDate">Date year/month of status</param>
		/// <param name="runDate">Run data year/month of status</param>
		/// <returns>bool</returns>
		internal static bool InCurrentMonth(DateTime statusDate,DateTime runDate) {
			// Only year and month are compared, so the day and time of either value never matter.
			// The first and last day of the same month both match, while the same month in another
			// year does not.
			if ((runDate.Year == statusDate.Year && runDate.Month == statusDate.Month)) {
				return true;
			}
			return false;
		}

		/// <summary>
		/// Check if jbi.SKSCode is equal (with wildcard matching) against all codes in inputValues
		/// </summary>
		/// <param name="inputValues"></param>
		/// <param name="jbi"></param>
		/// <returns></returns>
		private static bool SksMatch(string[] inputValues, JournalBaseItem jbi) {


			// Returns true on the first entry that matches, so the result means any entry matches,
			// not all of them; an empty array yields false. A trailing asterisk turns the entry
			// into a prefix, so "K02*" matches "K021" and "*" alone matches every code.
			foreach(string inputValue in inputValues) {
				if (inputValue.EndsWith("*")) {
					// The prefix test compares case exactly as given. Exact entries below are
					// compared after upper-casing both sides, so "k021" equals "K021", while
					// "k02*" does not match "K021".
					if ( jbi.SKSCode.StartsWith( inputValue.Substring(0, inputValue.Length-1) ) ) {
						return true;
					}
				} else { 
					if (jbi.SKSCode.ToUpper().Equals(inputValue.ToUpper()) ) {
						return true;
					}
				}
			}

			return false;
		}

		/// <summary>
		/// Collects materials that pass three tests: the code matches materials, the current status
		/// carries the shown status code and was documented in the run month, and at least one
		/// linked intervention matches interventions. The break after Add keeps each material in
		/// the list once, however many linked interventions match.
		/// </summary>
		internal static List<JournalBaseItem> MaterialOnIntervention(string[] materials, string[] interventions, ContinuationBusinessManager cbm, DateTime runDate) {

			List<JournalBaseItem> jbiList = new List<JournalBaseItem>();
			
			foreach (MaterialItem materialItem in cbm.Materials) {
				if (SksMatch(materials, materialItem)) {
					if (materialItem.Status.SKScode == "TMTABB10" && InCurrentMonth(materialItem.Status.Documented.Date, runDate)) {
						foreach(InterventionItem ii in materialItem.Interventions) {
							if(SksMatch(interventions,ii)) {
								jbiList.Add(materialItem);
								break;
							}
						}
					}
				}
			}
			return jbiList;

		}

		/// <summary>
		/// Same pattern as MaterialOnIntervention, one level up: an intervention qualifies when its
		/// code and current status pass and any linked diagnosis matches diagnoses. It is added
		/// once.
		/// </summary>
		internal static List<JournalBaseItem> InterventionOnDiagnose(string[] interventions, string[] diagnoses, ContinuationBusinessManager cbm, DateTime runDate) {

			List<JournalBaseItem> jbiList = new List<JournalBaseItem>();
			foreach (InterventionItem interventionItem in cbm.Interventions) {
				if (SksMatch(interventions, interventionItem)) {
					if (interventionItem.Status.SKScode == "TMTABB10" && InCurrentMonth(interventionItem.Status.Documented.Date, runDate)) {
						foreach(DiagnoseItem di in interventionItem.Diagnoses) {
							if (SksMatch(diagnoses, di)) {
								jbiList.Add(interventionItem);
								break;
							}
						}
					}
				}
			}
			return jbiList;

		}

		/// <summary>
		/// Gathers qualifying items from all three collections into one list, in order: diagnoses,
		/// then interventions, then materials. Diagnoses are checked against a different status
		/// code than interventions and materials. Each item is visited once, so duplicates arise
		/// only if a collection itself repeats an item.
		/// </summary>
		internal static List<JournalBaseItem> JournalContains(string[] skscodes, ContinuationBusinessManager cbm, DateTime runDate) {

			List<JournalBaseItem> jbiList = new List<JournalBaseItem>();
			
			foreach (DiagnoseItem diagnoseItem in cbm.Diagnoses) {
				if (SksMatch(skscodes, diagnoseItem)) { 
					if (diagnoseItem.Status.SKScode == "TMTABA05" && InCurrentMonth(diagnoseItem.Status.Documented.Date, runDate)) {
					   jbiList.Add(diagnoseItem);
					}
				}
			}
			foreach (InterventionItem interventionItem in cbm.Interventions) {
				if (SksMatch(skscodes, interventionItem)) {
					if (interventionItem.Status.SKScode == "TMTABB10" && InCurrentMonth(interventionItem.Status.Documented.Date, runDate)) {
						jbiList.Add(interventionItem);
					}
				}
			}
			foreach (MaterialItem materialItem in cbm.Materials) {
				if (SksMatch(skscodes, materialItem)) {
					if (materialItem.Status.SKScode == "TMTABB10" && InCurrentMonth(materialItem.Status.Documented.Date, runDate)) {
						jbiList.Add(materialItem);
					}
				}
			}

			return jbiList;

		}

		/// <summary>
		/// Find all journal drafts that has started first status history TMTABA01 this month.
		/// </summary>
		/// <param name="skscodes">Valid skscodes in configuration</param>
		/// <param name="cbm">Continuation Business Manager</param>
		/// <param name="runDate">Date used for parsing only statuses from the same month</param>
		/// <returns>List of journals</returns>
		internal static List<JournalBaseItem> JournalContainsStartetFirstStatus(string[] skscodes, ContinuationBusinessManager cbm, DateTime runDate) {

			List<JournalBaseItem> jbiList = new List<JournalBaseItem>();
			
			// Unlike JournalContains, the month test uses statusHistory[0], the first entry of the
			// history, rather than the current status date. Each history must therefore hold at
			// least one entry, or the index throws.
			foreach (DiagnoseItem diagnoseItem in cbm.Diagnoses) {
				if (SksMatch(skscodes, diagnoseItem)) { 
					if (diagnoseItem.Status.SKScode == "TMTABA01" && InCurrentMonth(diagnoseItem.statusHistory[0].Documented.Date, runDate)) {
					   jbiList.Add(diagnoseItem);
					}
				}
			}
			foreach (InterventionItem interventionItem in cbm.Interventions) {
				if (SksMatch(skscodes, interventionItem)) {
					if (interventionItem.Status.SKScode == "TMTAB01" && InCurrentMonth(interventionItem.statusHistory[0].Documented.Date, runDate)) {
						jbiList.Add(interventionItem);
					}
				}
			}
			foreach (MaterialItem materialItem in cbm.Materials) {
				if (SksMatch(skscodes, materialItem)) {
					if (materialItem.Status.SKScode == "TMTAB01" && InCurrentMonth(materialItem.statusHistory[0].Documented.Date, runDate)) {
						jbiList.Add(materialItem);
					}
				}
			}

			return jbiList;

		}

		/// <summary>
		/// True once the patient has reached 48 months at the given date; the month count comes
		/// from AgeCalculator.MonthsBetween.
		/// </summary>
		public static bool PatientIsFourYearsAtLeast(PatientObject patient, DateTime month) {
			if (AgeCalculator.MonthsBetween(patient.BirthDay,month) >= (12*4)) {
				return true;
			} 
			return false;
		}
		/// <summary>
		/// General form of the check above: the age is converted to months, so age 6 requires
		/// MonthsBetween to return at least 72.
		/// </summary>
		public static bool PatientIsAtLeast(PatientObject patient, DateTime month, int age) {
			if (AgeCalculator.MonthsBetween(patient.BirthDay,month) >= (12*age)) {
				return true;
			}
			return false;

		}

	}
}
