/*
 * Gathers the string codes that the archetype classes use as RInfo path segments, comparers for
 * sorting journal results and entries, and static journal helpers. The status helpers copy only
 * the ids they need from each given entry into new JournalEntryObjects and stamp the current user.
 * They then pass the whole batch in one call to Statics.TMCJournalEntryManager. Schema lookup
 * scans the DLLs in the executable's directory for types implementing IJournalSchema and matches
 * them by intervention class id. The SCOR text builder filters entries, splits them by jaw, sorts
 * them by date and fills one combined grid.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace PrireRel.Journal
{
	/// <summary>
	/// The values are public static fields, not constants, so they are read at each use. The
	/// archetype classes join RINFO_FINDING, RINFO_LOCATION and RINFO_ANATOMIID with "/" to form
	/// element paths.
	/// </summary>
	public class JournalRInfoBuilder
	{
		/// <summary>
		/// Convert.ToString on the ints gives "1", "0" and "-1", the same text TriStateSimple
		/// writes for those values.
		/// </summary>
		public static string TRISTATE_YES = Convert.ToString(1);
		public static string TRISTATE_NO = Convert.ToString(0);
		public static string TRISTATE_UNKNOWN = Convert.ToString(-1);

		/// <summary>
		/// These match the "1" and "0" that BinarySimple writes for true and false.
		/// </summary>
		public static string BINARY_YES = Convert.ToString(1);
		public static string BINARY_NO = Convert.ToString(0);

		/// <summary>
		/// The first segment of every Simple archetype's value path, followed by the result's
		/// ResultType.
		/// </summary>
		public static string RINFO_FINDING = "TMTAT01";
		public static string RINFO_ADR_NAME_VALUE = "TMTAT05";
		public static string RINFO_ADR_ADR_VALUE = "TMTAT06";
        public static string RINFO_ADR_PHONE_VALUE = "TMTAT07";
		/// <summary>
		/// RINFO_LOCATION followed by RINFO_ANATOMIID is the two-level path where the Location
		/// archetypes keep the anatomy id.
		/// </summary>
		public static string RINFO_LOCATION = "TMTAT02";
		public static string RINFO_ANATOMIID = "TMTAT03";
		public static string RINFO_ISPRESENT = "TMSB";
		#region diagnose archetypes
		public static string RINFO_DIAG_DIAGNOSE = "TMSADB003A";
		public static string RINFO_DIAG_DESCRIPTION = "TMSADB003B";
		public static string RINFO_DIAG_DIAGNOSEDATE = "TMSADB003C";
		public static string RINFO_DIAG_CONTROLDATE = "TMSADB003D";
		#endregion
		#region hospital archetypes
		public static string RINFO_HOSP_DIAGNOSE = "TMSADB004A";
		public static string RINFO_HOSP_SEPARATION = "TMSADB004B";
		public static string RINFO_HOSP_SEPARATION_CAUSE = "TMSADB004C";
		public static string RINFO_HOSP_HOSPITALISATIONDATE = "TMSADB004D";
		public static string RINFO_HOSP_HOSPITALISATIONDURATION = "TMSADB004E";
		#endregion
		#region sight archetypes
		public static string RINFO_SIGHT_CLASS_NAME = "TMSARB003A";
		public static string RINFO_SIGHT_ENTRY_DATE = "TMSARB003B";
		public static string RINFO_SIGHT_RIGHT_EYE_WITHOUT_CORRECTION = "TMSARB003C";
		public static string RINFO_SIGHT_LEFT_EYE_WITHOUT_CORRECTION = "TMSARB003D";
		public static string RINFO_SIGHT_RIGHT_EYE_WITH_CORRECTION = "TMSARB003E";
		public static string RINFO_SIGHT_LEFT_EYE_WITH_CORRECTION = "TMSARB003F";
		public static string RINFO_SIGHT_BINOCULAR = "TMSARB003J";
		public static string RINFO_SIGHT_REFERRAL = "TMSARB003I";
		#endregion
		#region colour vision archetypes
		public static string RINFO_COLOUR_VISION_CLASS_NAME = "TMSARB004A";
		public static string RINFO_COLOUR_VISION_ENTRY_DATE = "TMSARB004B";
		public static string RINFO_COLOUR_VISION_EXAMINATION_NORMAL = "TMSARB004C";
		public static string RINFO_COLOUR_VISION_EXAMINATION_UNCERTAIN = "TMSARB004D";
		#endregion
		#region hearing archetypes
		public static string RINFO_HEARING_CLASS_NAME = "TMSARB006A";
		public static string RINFO_HEARING_ENTRY_DATE = "TMSARB006B";
		public static string RINFO_HEARING_RIGHT_EAR = "TMSARB006C";
		public static string RINFO_HEARING_LEFT_EAR = "TMSARB006D";
		public static string RINFO_HEARING_COMMENTS_YES = "TMSARB006E";
		public static string RINFO_HEARING_COMMENTS_NO = "TMSARB006F";
		public static string RINFO_HEARING_REFERRAL = "TMSARB006G";
		public static string RINFO_HEARING_250 = "TMSARB006H";
		public static string RINFO_HEARING_500 = "TMSARB006I";
		public static string RINFO_HEARING_1000 = "TMSARB006J";
		public static string RINFO_HEARING_2000 = "TMSARB006K";
		public static string RINFO_HEARING_4000 = "TMSARB006L";
		public static string RINFO_HEARING_6000 = "TMSARB006M";
		public static string RINFO_HEARING_8000 = "TMSARB006N";
		public static string RINFO_HEARING_RIGHT = "TMSARB006O";
		public static string RINFO_HEARING_LEFT = "TMSARB006P";
		#endregion 
	}

	/// <summary>
	/// facilitates sorting of journal results according to the date of note
	/// </summary>
	public class InterventionResultSorterByDate : IComparer
	{
		/// <summary>
		/// Orders results by StatusDocumented converted to DateTime, and InterventionResultId
		/// breaks ties. For example, two results documented at the same moment with ids 5 and 9
		/// compare negative, so 5 sorts first. Arguments that are not results fail the casts with
		/// InvalidCastException.
		/// </summary>
		public int Compare(Object x, Object y)
		{
			JournalInterventionResultObject a = (JournalInterventionResultObject)x;
			JournalInterventionResultObject b = (JournalInterventionResultObject)y;
			int returnValue = Convert.ToDateTime(a.StatusDocumented).CompareTo(b.StatusDocumented);
			if (returnValue == 0)
			{
				returnValue = Convert.ToInt32(a.InterventionResultId).CompareTo(b.InterventionResultId);
			}
			return returnValue;
		}
	}

	/// <summary>
	/// Facilitate sorting of journal results - by result type
	/// </summary>
	public class InterventionResultSorter : System.Collections.Generic.IComparer<JournalInterventionResultObject>
	{
		/// <summary>
		/// string.CompareTo is culture-sensitive, and a null ResultType on x throws.
		/// </summary>
		public int Compare(JournalInterventionResultObject x, JournalInterventionResultObject y)
		{
			return x.ResultType.CompareTo(y.ResultType);
		}

		/// <summary>
		/// Not part of IComparer&lt;T&gt;. This extra overload accepts DataObject arguments, casts
		/// them and delegates, throwing InvalidCastException for other DataObject kinds.
		/// </summary>
		public int Compare(PrireRel.Data.DataObject x, PrireRel.Data.DataObject y)
		{
			JournalInterventionResultObject a = (JournalInterventionResultObject)x;
			JournalInterventionResultObject b = (JournalInterventionResultObject)y;
			return Compare(a, b);
		}
	}
	/// <summary>
	/// Facilitates sorting of journal entries by expected start
	/// </summary>
	public class ForventetStartSorter : IComparer
	{
		/// <summary>
		/// Sorts entries in ascending order of InterventionStatusExpectedStart, with the first
		/// entry's value converted through Convert.ToDateTime.
		/// </summary>
		public int Compare(Object x, Object y)
		{
			JournalEntryObject JEO1 = (JournalEntryObject)x;
			JournalEntryObject JEO2 = (JournalEntryObject)y;
			return Convert.ToDateTime(JEO1.InterventionStatusExpectedStart).CompareTo(JEO2.InterventionStatusExpectedStart);
		}
	}

    public class JournalUtils
    {
		/// <summary>
		/// Each new object carries only the diagnosis ids, the patient, the new status, the current
		/// time and the current user. No other fields of the input entries are sent. All objects go
		/// to SetStatus in one call, and an empty list still makes that call.
		/// </summary>
		public static void ChangeStatusOnDiagnose(System.Collections.ArrayList AL, string NewStatus) {
			System.Collections.ArrayList DiagList = new System.Collections.ArrayList();
			foreach(JournalEntryObject JOE in AL) {
				JournalEntryObject DiagObj = new JournalEntryObject();
				DiagObj.DiagnosisClassId = JOE.DiagnosisClassId;
				DiagObj.DiagnosisGepjId = JOE.DiagnosisGepjId;
				DiagObj.DiagnosisStatusDocumented = DateAndTime.Now;
				DiagObj.DiagnosisStatusDocumentedBy = Framework.Statics.TMCUser.UserId;
				DiagObj.PatientId = JOE.PatientId;
				DiagObj.DiagnosisStatusClassId = NewStatus;
				DiagList.Add(DiagObj);
			}		
			Statics.TMCJournalEntryManager.SetStatus(DiagList);
		}

		/// <summary>
		/// Wraps one entry in a list so the single and batch paths share one implementation.
		/// </summary>
		public static void ChangeStatusOnDiagnose(JournalEntryObject JEO, string NewStatus) {
			System.Collections.ArrayList AL = new System.Collections.ArrayList();
			AL.Add(JEO);
			ChangeStatusOnDiagnose(AL, NewStatus);
		}

		/// <summary>
		/// Single-entry form of the batch method below, built with a collection initializer.
		/// </summary>
		public static void ChangeStatusOnDiagnoseAndIntervention(JournalEntryObject journalEntryObject, string diagnoseStatus, string interventionStatus) {
			ChangeStatusOnDiagnoseAndIntervention(new ArrayList{journalEntryObject}, diagnoseStatus, interventionStatus);
		}

		/// <summary>
		/// Builds one object per entry, carrying both the diagnosis and intervention ids and
		/// statuses, with the current user as documenter. Unlike ChangeStatusOnDiagnose, it sets no
		/// documented time. The whole list goes to SetInterventionAndDiagnoseStatus at once.
		/// </summary>
		public static void ChangeStatusOnDiagnoseAndIntervention(ArrayList elements, string diagnoseStatus, string interventionStatus) {
			ArrayList JEOList = new ArrayList();
			foreach(JournalEntryObject JEO in elements) {
				JournalEntryObject Result = new JournalEntryObject {
					DiagnosisClassId = JEO.DiagnosisClassId,
					DiagnosisGepjId = JEO.DiagnosisGepjId,
					DiagnosisStatusClassId = diagnoseStatus,
					DiagnosisStatusDocumentedBy = Framework.Statics.TMCUser.UserId,
					InterventionClassId = JEO.InterventionClassId,
					InterventionGepjId = JEO.InterventionGepjId,
					InterventionStatusClassId = interventionStatus,
					InterventionStatusDocumentedBy = Framework.Statics.TMCUser.UserId,
					PatientId = JEO.PatientId
				};
				JEOList.Add(Result);
			}
			Statics.TMCJournalEntryManager.SetInterventionAndDiagnoseStatus(JEOList);
		}

		/// <summary>
		/// The note is set on the object that JEO.Clone returns, not on JEO, and that object is
		/// what AddJournalNoteToDiag receives. The method returns null in every case.
		/// </summary>
		public static object AppendNoteToDiagnose(JournalEntryObject JEO, string Note) {
			JournalEntryObject JEO2 = (JournalEntryObject)JEO.Clone();
			JEO2.Note = Note;
			Statics.TMCJournalEntryManager.AddJournalNoteToDiag(JEO2);
			return null;
		}

		public static void CreateSCORRegistration(string PatientId, string DeciderId) {
			throw new NotSupportedException("CreateSCORREgistration");
		}

		/// <summary>
		/// Retrieves a list of all Journal Schemes identified by
		/// implementing the interface IJournalSchema in compatible dlls
		/// </summary>
		/// <returns></returns>
		public static System.Collections.ArrayList GetJournalSchemes() {
			// Returns null, not an empty list, when DirSearch yields null or no DLLs. Otherwise
			// the list holds every non-abstract type implementing IJournalSchema in the DLLs that
			// load, and it may be empty. Assembly.LoadFile loads each file into the current
			// AppDomain, where it stays.
			System.Collections.ArrayList returnList = new System.Collections.ArrayList();

			System.Reflection.Assembly assembly = null;
			// Only the executable's own directory is given to DirSearch, with the *.dll pattern.
			string execPath = System.IO.Path.GetDirectoryName(Application.ExecutablePath);
			System.Collections.ArrayList DllList = Framework.DirectoryHelper.DirSearch(execPath, "*.dll");
			if (DllList == null) {
				return null;
			}
			if (DllList.Count == 0) {
				return null;
			}

			string fileName = null;
			Type t = null;
			Type tt = null;
			foreach (string oFile in DllList) {
				fileName = oFile;
				try {
					assembly = System.Reflection.Assembly.LoadFile(fileName);

					if (assembly == null) continue;
					foreach (Type type in assembly.GetTypes()) {
						t = type;
						foreach (Type types in t.GetInterfaces()) {
							tt = types;
							// GetInterfaces also lists interfaces inherited through other
							// interfaces, so a type implementing an interface derived from
							// IJournalSchema matches too.
							if (tt.Equals(typeof(IJournalSchema))) {
								if (!t.IsAbstract) {
									returnList.Add(t);
								}
							}
						}
					}

				} catch (Exception) {
					// A file that fails to load, or whose types can't be listed, is skipped, and
					// the scan moves on to the next file.
					continue; // ignore files which cant be loaded
				}
			}

			return returnList;
		}

		/// <summary>
		/// Get a list of all dlls implementing the interface schema (IJournalSchema).
		///		using the dynamic loading of assemblies (appdomains).
		///		Unloads the domain upon search completion.
		/// </summary>
		/// <returns></returns>
		public static System.Collections.ArrayList GetJournalSchemesOLD() {
			// A two-pass variant. It first loads each DLL through a separate AppDomain and checks
			// whether any type implements IJournalSchema. Files that do are loaded again with
			// Assembly.LoadFile, and every implementing type is added, abstract ones included,
			// unlike GetJournalSchemes. The extra domain is unloaded in the finally block even
			// when the scan throws.
			System.Collections.ArrayList returnList = new System.Collections.ArrayList();

			System.Reflection.Assembly assembly = null;

			string execPath = System.IO.Path.GetDirectoryName(Application.ExecutablePath);
			AppDomain newDomain = AppDomain.CreateDomain("DummyDomain");
			System.Collections.ArrayList DllList = Framework.DirectoryHelper.DirSearch(execPath, "*.dll");

			string fileName = null;
			Type t = null;
			Type tt = null;
			bool holdsSchema = false;

			try {
			foreach (string oFile in DllList) {

				fileName = oFile;
				holdsSchema = false;
				assembly = null;

				try {
					assembly = newDomain.Load(fileName);
				} catch (Exception) {
					// ignore files which cant be loaded
				}
				if (assembly != null) {
					foreach (Type type in assembly.GetTypes()) {
						t = type;
						foreach(Type types in t.GetInterfaces()) {
							tt = types;
							if (tt.Equals(typeof(IJournalSchema))) {
								holdsSchema = true;
								break;
							}
						}
						if (holdsSchema) {
							break;
						}
					}
					if (holdsSchema) {
						assembly = System.Reflection.Assembly.LoadFile(fileName);

						foreach (Type type in assembly.GetTypes()) {
							t = type;
							foreach (Type types in t.GetInterfaces()) {
								tt = types;
								if (tt.Equals(typeof(IJournalSchema))) {
									returnList.Add(t);
								}
							}
						}
					}
				}
			}
			} finally {
				AppDomain.Unload(newDomain);
			}

			return returnList;
		}

		/// <summary>
		/// Get the Journal Schema (IJournalSchema) for a specified 
		///		JournalEntryObject by matching the intervention class id
		/// </summary>
		/// <param name="JEO"></param>
		/// <returns></returns>
		public static Type GetSchemaType(JournalEntryObject JEO) {
			// A null entry shows a message box and returns null without scanning any DLLs.
			if (JEO == null) {
				Interaction.MsgBox("can not search for schema type when JEO is nothing!");
				return null;
			}

			// Each schema type is created with its parameterless constructor just to read its
			// JournalEntryObject. The first type whose InterventionClassId equals JEO's is
			// returned, in DLL scan order, and null is returned if none matches.
			foreach (Type type in GetJournalSchemes()) {
				IJournalSchema IJS = (IJournalSchema)(Activator.CreateInstance(type, null));
				if (IJS.JournalEntryObject != null) {
					if (IJS.JournalEntryObject.InterventionClassId != null) {
						if (IJS.JournalEntryObject.InterventionClassId == JEO.InterventionClassId) {
							return type;
						}
					}
				}
			}
			return null;
		}

		/// <summary>
		/// Fill in the grid from a list of Journal entries
		/// </summary>
		/// <param name="JL"></param>
		/// <returns></returns>
		public static string[ ,] GenerateScorTextsFromJournalEntries(JournalEntryObject[] JL) {
			// The three filters run before the jaw split, so each jaw list holds only entries that
			// passed all of them. Both lists are then sorted with JournalEntryDateComparer before
			// any grid is filled.
			JournalEntryObject[ ] TandListOverkaeben = null;
			JournalEntryObject[ ] TandListUnderkaeben = null;

			//'' filter journal entries for diagnostic only
			JL = JournalHelper.FilterRelevant(JL);
			//'' filter journal entries for milkteeth 
			JL = JournalHelper.FilterMilkStuff(JL);
			//'' filter journal entries for invalids, previously known as extractions ""
			JL = JournalHelper.FilterInvalidStuff(JL);
			TandListOverkaeben = JournalHelper.FilterUpperJaw(JL);
			TandListUnderkaeben = JournalHelper.FilterLowerJaw(JL);

			//' sort journal entries for both teeth - upper and lower. 
			Array.Sort(TandListOverkaeben, new JournalEntryDateComparer());
			Array.Sort(TandListUnderkaeben, new JournalEntryDateComparer());

			//' build (string) grid for upper and lower
			string[ , ] GridOver = new string[16, 6];
			// The upper grid has 16 rows and the lower grid has 32. The lower grid doubles as the
			// result, and its rows 16 to 31 are replaced by the upper grid at the end.
			string[ , ] GridUnder = new string[32, 6];

			//' fill in tandstatus into grid
			JournalHelper.FillGridTandStatus(ref GridOver, TandListOverkaeben);
			// Both grids pass through the same helpers in the same order: tooth status first, then
			// codes 5, 3, 4, 6, 7, 8, 9, 0, 1 and 2. Each helper takes the grid by ref, so later
			// helpers write into the grid the earlier ones filled.
			JournalHelper.FillGridTandStatus(ref GridUnder, TandListUnderkaeben);

			//'fill in krone status (5) into grid
			JournalHelper.FillGridScorCode5(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode5(ref GridUnder, TandListUnderkaeben);

			//' fill in all raadgivnings status into grid (3)
			JournalHelper.FillGridScorCode3(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode3(ref GridUnder, TandListUnderkaeben);

			//' fill in all allerede udført status into grid (4)
			JournalHelper.FillGridScorCode4(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode4(ref GridUnder, TandListUnderkaeben);

			//' fill in all planlagt status into grid (6)
			JournalHelper.FillGridScorCode6(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode6(ref GridUnder, TandListUnderkaeben);

			//' fill in all skal status into grid (7)
			JournalHelper.FillGridScorCode7(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode7(ref GridUnder, TandListUnderkaeben);

			//' fill in all (scor) accepteret status into grid (8)
			JournalHelper.FillGridScorCode8(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode8(ref GridUnder, TandListUnderkaeben);

			//' fill in all udført status into grid (9)
			JournalHelper.FillGridScorCode9(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode9(ref GridUnder, TandListUnderkaeben);

			//' fill in all manglede stauts into grid (0)
			JournalHelper.FillGridScorCode0(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode0(ref GridUnder, TandListUnderkaeben);

			//' fill in all kasseret status into grid (1)
			JournalHelper.FillGridScorCode1(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode1(ref GridUnder, TandListUnderkaeben);

			//' fill in all amalgam erstattet status into grid (2)
			JournalHelper.FillGridScorCode2(ref GridOver, TandListOverkaeben);
			JournalHelper.FillGridScorCode2(ref GridUnder, TandListUnderkaeben);

			//'copy upper and lower into the returnstring
			int i = 0;
			int j = 0;
			// Copies the 16 by 6 upper grid into rows 16 to 31 of the lower one. For example,
			// GridOver[3, 2] lands in GridUnder[19, 2], so the result holds lower-jaw rows 0 to 15
			// and upper-jaw rows 16 to 31.
			for (i = 0; i <= 15; i++) {
				for (j = 0; j <= 5; j++) {
					GridUnder[16 + i, j] = GridOver[i, j];
				}
			}
			return GridUnder;
		}

		/// <summary>
		/// Set the status of the intervention of the journal entry object
		///		to Godkendt / Afvist / Tilsidesat
		/// </summary>
		/// <param name="DeciderId"></param>
		/// <param name="newStatus"></param>
		/// <param name="JEO"></param>
		public static void SetSequenceStatus(int DeciderId, string newStatus, JournalEntryObject JEO) {
			// Sends a new object with only the patient, the intervention id, the decider, the
			// current user and the new status. Decided and documented times each come from their
			// own call to DateAndTime.Now. That single object, not a list, is passed to SetStatus.
			JournalEntryObject JEO2 = new JournalEntryObject();
			JEO2.PatientId = JEO.PatientId;
			JEO2.InterventionGepjId = JEO.InterventionGepjId;
			JEO2.InterventionStatusDecidedBy = DeciderId;
			JEO2.InterventionStatusDocumentedBy = Framework.Statics.TMCUser.UserId;
			JEO2.InterventionStatusDecided = DateAndTime.Now;
			JEO2.InterventionStatusDocumented = DateAndTime.Now;
			JEO2.InterventionStatusClassId = newStatus;
			Statics.TMCJournalEntryManager.SetStatus(JEO2);
		}
	}
}
