/*
 * Static helpers for the clinic journal. They define the SKS codes and class types the journal
 * uses, format journal items as text for lists and notes, and check status codes on interventions
 * and journals. Several helpers walk up a diagnose's parent chain to find the department journal
 * (a diagnose whose code starts with TMTJOUR) that owns a diagnose, intervention, material or
 * result. Most of these methods read from, and SelectJournal also writes to, a
 * ContinuationBusinessManager passed in by the caller, which holds one patient's diagnoses and
 * interventions. The last region sends a manual schema request to a patient: it checks the
 * patient's consent flag, loads an SMS template and an email template, merges the patient's name
 * into both, and sends nothing unless both templates exist.
 */
using System; 
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using log4net;
using PrireRel.Configuration;
using static PrireRel.Configuration.Statics;
using PrireRel.Data;
using PrireRel.Data.Filters;
using PrireRel.Framework;
using PrireRel.General;
using PrireRel.Journal;
using PrireRel.NemSMS.DL;
using PrireRel.CybeTor.BookingNotificationTemplate.DL;
using PrireRel.CybeTor.Data;
using PrireRel.CybeTor.Dentist.DL;
using PrireRel.CybeTor.Framework;
using PrireRel.CybeTor.Journal.BM;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.CybeTor.NemSMS.BM;
using PrireRel.CybeTor.Patient.DL;
using DentistObject = PrireRel.General.DentistObject;

namespace PrireRel.CybeTor.Journal
{
	public class JournalHelper : PrireRel.Journal.JournalHelper
	{
		/// <summary>
		/// rod 
		/// </summary>
		public const string CONST_INTERVENTION_EXTRACTION_1 = "KEBA00";
		/// <summary>
		/// rod og tung
		/// </summary>
		public const string CONST_INTERVENTION_EXTRACTION_2 = "KEBA10";
		/// <summary>
		/// Traume rod under samtlige koder der har med traume at gøre
		/// </summary>
		public const string CONST_TRAUMA_SKS_ROOT_NODE = "DT148";
		/// <summary>
		/// Traume 
		/// </summary>
		public const string CONST_DIAGNOSE_EXTRACTION_1 = "DT148L";

		/// <summary>
		/// DK0007C Agenesi
		/// </summary>
		public const string CONST_DIAG_AGENESIA = "DK0007C";
		/// <summary>
		/// DK000A Molar-incisor hypomineralisation (MIH)
		/// </summary>
		public const string CONST_DIAG_APLASIA = "DK000A";

        /// <summary>
        /// Den dynamiske journal VAS skemaet der findes i alle nyere klinikker.
        /// </summary>
        public const string CONST_VAS_SCHEMA_SKSCODE = "TMTDG";

        /// <summary>
        /// Den dynamisk journal VAS skemaets indgangsresultat
        /// </summary>
        public const string CONST_VAS_SCHEMA_ENTRY_SKSCODE = "TMTDG01";

        /// <summary>
        /// Den dynamisk journal VAS skemaets indgangsresultat værdi
        /// </summary>
        public const string CONST_VAS_SCHEMA_ENTRY_DATA_SKSCODE = "TMTDG01";

        /// <summary>
        /// Den dynamiske journal Vækstskemaet der findes i alle nyere klinikker.
        /// </summary>
        public const string CONST_GROWTHSCHEMA_SKSCODE = "TMTDJ";

        /// <summary>
        /// Den dynamiske journal Vækstskemaets indgangsresultat
        /// </summary>
        public const string CONST_GROWTHSCHEMA_ENTRY_SKSCODE = "TMTDJA";

        /// <summary>
        /// Den dynamisk journal Vækstskemaets indgangsresultat højden værdi
        /// </summary>
        public const string CONST_GROWTHSCHEMA_ENTRY_HEIGHT_SKSCODE = "TMTDJA001";

        /// <summary>
        /// Den dynamisk journal Vækstskemaets indgangsresultat dato værdi
        /// </summary>
        public const string CONST_GROWTHSCHEMA_ENTRY_DATE_SKSCODE = "TMTDJA002";
        
        /// <summary>
        /// Den dynamiske journal Orto visitationsskema
        /// </summary>
        public const string CONST_ORTO_VISITATION_SCHEMA_SKSCODE = "TMTDF";
        /// <summary>
        /// SCORE indexskema
        /// </summary>
        public const string CONST_SCOR_SCHEMA_SKSCODE = "TMTDE";

        /// <summary>
        /// Informered konsent til et tilbud.
        /// </summary>
        public const string CONST_INFORMED_CONSENT_INTERVENTION_SKSCODE = "BWW21";

        public const int INVALID_PRIORITY = 1000;
        /// <summary>
        /// Has the same value as CONST_CLASS_TYPE_INTERVENTION_RESULTS below, so either constant
        /// matches the same code.
        /// </summary>
        public const string CONST_DYNAMIC_SCHEMA_VERSION_SKS = "TMTAA24";
        public const string CONST_CLASS_TYPE_GROUPS = "TMTAA00";
        public const string CONST_CLASS_TYPE_DIAGNOSES = "TMTAA01";
        public const string CONST_CLASS_TYPE_INTERVENTIONS = "TMTAA02";
        public const string CONST_CLASS_TYPE_MATERIALS = "TMTAA20";
        public const string CONST_CLASS_TYPE_INTERVENTION_RESULTS = "TMTAA24";
        public const string CONST_CLASS_TYPE_LOOKUP_VALUE = "TMTAA25";
        public const string CONST_CLASS_TYPE_UNITS = "TMTAA26";
        /// <summary>
        /// The prefix test used by IsDiagnoseDepartmentJournal, GetDepartmentJournal and the
        /// parent-chain walks to decide whether a diagnose is a department journal.
        /// </summary>
        public const string CONST_DEPARTMENT_JOURNAL_SKSCODE_PREFIX = "TMTJOUR";
        public const string CONST_CAVE_DIAGNOSE_SKSCODE = "TMTAR07";
        public const string CONST_SYSTEM_NOTE_FROM_JOURNALIMPORT = "System note fra journalimport  :";

        /// <summary>
        /// One logger shared by all the static methods, named after this class.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Maps each location to its AnatomyId as a string, in input order and keeping duplicates.
        /// An empty array gives an empty list.
        /// </summary>
        internal static System.Collections.ArrayList ConvertJLOToArrayList(JournalLocationObject[] objects) {
			System.Collections.ArrayList returnAl = new System.Collections.ArrayList();

			foreach (JournalLocationObject jlo in objects) {
				returnAl.Add(jlo.AnatomyId.ToString());
			}
			return returnAl;
		}

		/// <summary>
		/// Builds a comma-joined list of terms for display. Each term appears once, and items in
		/// three excluded status codes are left out.
		/// </summary>
		private static string ConvertJournalBaseItemCollectionToCSV(JournalBaseItemCollection collection, bool appendLocations) {
			System.Collections.ArrayList al = new ArrayList();

			foreach (JournalBaseItem item in collection) {
				string term = item.Term;

				if (appendLocations) {
					// With locations on, the location text becomes part of the key used to drop
					// duplicates. So "X 11" and "X 12" both appear, while with locations off the
					// two items collapse into a single "X".
					term = item.Term + " " + item.Location.Text;
				}

				if (!al.Contains(term) && item.Status.SKScode != "TMTABA02" && item.Status.SKScode != "TMTABB02" && item.Status.SKScode != "TMTABD03") {
					al.Add(term);
				}
			}

			// An empty collection, or one whose items are all excluded, gives an empty string
			// rather than null.
			if (al.Count == 0) return "";

			return string.Join(",", (string[])al.ToArray(typeof(string)));
		}

		public static string ConvertToCSV(DiagnoseCollection collection, bool appendLocations) {
			return ConvertJournalBaseItemCollectionToCSV(collection, appendLocations);
		}

		public static string ConvertToCSV(InterventionCollection collection, bool appendLocations) {
			return ConvertJournalBaseItemCollectionToCSV(collection, appendLocations);
		}

		public static string ConvertToCSV(MaterialCollection collection) {
			return ConvertJournalBaseItemCollectionToCSV(collection, false);
		}

		public static string ConvertToCSV(ResultCollection collection) {
			return ConvertJournalBaseItemCollectionToCSV(collection, false);
		}

		/// <summary>
		/// If reading Term throws, the exception message is returned in place of the term. A null
		/// item therefore yields the NullReferenceException message instead of propagating the
		/// exception.
		/// </summary>
		public static string GetTerm(JournalBaseItem jbi) {
			try {
				return jbi.Term;
			} catch (Exception ex) {
				return ex.Message;
			}
		}

		/// <summary>
		/// Kaldes først når der arbejdes med en krone 
		/// </summary>
		/// <param name="location"></param>
		/// <returns></returns>
		public static string CalcToothNameFromAnatomiId(int location) {
			// A reverse lookup in ParserLocations. It looks for the entry whose value is this
			// location number as text and returns that entry's key, or "" when there is none. For
			// example, 11 matches an entry whose value is "11".
			string val = location.ToString();
			if (PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager.ParserLocations.ContainsValue(val)) {
				foreach (System.Collections.DictionaryEntry de in PrireRel.CybeTor.Data.DataManagerFactory.JournalEntryDataManager.ParserLocations) {
					// The loop parses each value it passes with int.Parse until it finds the
					// match. ContainsValue above guarantees that one exists.
					if (location.Equals(int.Parse((string)de.Value))) {
						return (string)de.Key;
					}
				}
			}
			return "";
		}

		/// <summary>
		/// Tests only this diagnose's own code. GetDepartmentJournalForDiagnose tests only its
		/// ancestors.
		/// </summary>
		public static bool IsDiagnoseDepartmentJournal(DiagnoseItem di) {
			if (di.SKSCode.StartsWith(CONST_DEPARTMENT_JOURNAL_SKSCODE_PREFIX)) {
				return true;
			}
			return false;
		}
        /// <summary>
        /// Finder overordnede specialistjournal for en diagnose, eller returnerer null
        /// </summary>
        /// <param name="di"></param>
        /// <returns></returns>
        public static DiagnoseItem GetDepartmentJournalForDiagnose(DiagnoseItem di) {
			if (di == null) return null; //repræsenterer den overordnede class

			// The diagnose passed in is never tested itself. The recursion climbs ParentDiagnose
			// until an ancestor carries the TMTJOUR prefix and returns that ancestor. Example: for
			// A → B → C with only C prefixed, calling on A returns C. Calling on C, or on a
			// diagnose with no prefixed ancestor, returns null.
			if (di.ParentDiagnose != null) {
				if ((di.ParentDiagnose).SKSCode.StartsWith(CONST_DEPARTMENT_JOURNAL_SKSCODE_PREFIX)) {
					return (di.ParentDiagnose);					
				} else {
					return GetDepartmentJournalForDiagnose(di.ParentDiagnose);
				}
			} else {
              return null;
			}
		}

		/// <summary>
		/// An intervention takes its department journal from its first linked diagnose only. Any
		/// later diagnoses are ignored.
		/// </summary>
		public static DiagnoseItem GetDepartmentJournalForIntervention(InterventionItem ii) {
			if (ii == null) return null;
			if ((ii.Diagnoses != null) && (ii.Diagnoses.Count > 0)) {
				return GetDepartmentJournalForDiagnose(ii.Diagnoses[0]);
			} else {
                return null;
			}
		}
		/// <summary>
		/// Finder løbende nummer på overliggende specialist journal (f.eks. 1), og returnerer som string 
		/// </summary>
		/// <param name="jbi"></param>
		/// <param name="cbm"></param>
		/// <returns></returns>
		public static string GetDepartmentJournal(JournalBaseItem jbi, ContinuationBusinessManager cbm) {
			// Returns the department journal's Term. An item that is itself a department journal
			// returns its own Term. Each item type reaches its journal by a different route, and
			// "" means no department journal was found.
			if (jbi == null) return "";
			if (jbi.SKSCode.StartsWith(CONST_DEPARTMENT_JOURNAL_SKSCODE_PREFIX)) {
				return jbi.Term;
			}
			if (typeof(DiagnoseItem).IsAssignableFrom(jbi.GetType())) {
				if (GetDepartmentJournalForDiagnose(jbi as DiagnoseItem) != null) {
					return GetDepartmentJournalForDiagnose(jbi as DiagnoseItem).Term;
				} else {
					//øverste node
					return "";
				}
			} else if (typeof(InterventionItem).IsAssignableFrom(jbi.GetType())) {
				if (GetDepartmentJournalForIntervention(jbi as InterventionItem) != null) {
					return GetDepartmentJournalForIntervention(jbi as InterventionItem).Term;
				} else {
					//øverste node
					return "";
				}
            } else if (typeof(MaterialItem).IsAssignableFrom(jbi.GetType())) {
				MaterialItem mi = jbi as MaterialItem;
				if (mi != null && mi.Interventions != null && mi.Interventions.Count > 0) {
					InterventionItem ii = mi.Interventions[0];
					if (GetDepartmentJournalForIntervention(ii) != null) {
						return GetDepartmentJournalForIntervention(ii).Term;
					} else {
						//øverste node
						return "";
					}
				}
			} else if (typeof(ResultItem).IsAssignableFrom(jbi.GetType())) {
				ResultItem ri = jbi as ResultItem;
				if (ri != null) {
					if (cbm != null) {
						foreach (InterventionItem ii in cbm.Interventions) {
							foreach (ResultItem ri2 in ii.Results) {
								if (ri2.GepjId == ri.GepjId) {
									return (GetDepartmentJournalForIntervention(ii) == null ? "" : GetDepartmentJournalForIntervention(ii).Term);
								}
							}
						}
					} else {
						//øverste node
						return "";
					}
				}
			   
			} else {
				// Any item type other than the four handled above is rejected with an exception
				// instead of returning "".
				throw new ArgumentException("Only diagnoses, interventions, resultItems and materials are supported in this method. Your type is " + jbi.GetType().ToString());
			}
			return "";
		}

		/// <summary>
		/// Matches by the department journal's SKSCode, not by object identity. Diagnoses under a
		/// different journal instance with the same code are included. Diagnoses with no department
		/// journal above them are skipped. cbm must not be null.
		/// </summary>
		public static List<DiagnoseItem> GetDiagnosesFromDepartment(DiagnoseItem departmentJournalDiagnose, ContinuationBusinessManager cbm) {
			List<DiagnoseItem> diList = new List<DiagnoseItem>();
			foreach (DiagnoseItem di in cbm.Diagnoses) {
				if (GetDepartmentJournalForDiagnose(di) != null && GetDepartmentJournalForDiagnose(di).SKSCode == departmentJournalDiagnose.SKSCode) {
					diList.Add(di);
				}
			}
			return diList;
		}
		/// <summary>
		/// Finder overordnede specialistjournal for en diagnose, eller returnerer null
		/// </summary>
		/// <param name="di"></param>
		/// <returns></returns>
		public static DiagnoseItem GetDepartmentJournalObjectForDiagnose(DiagnoseItem di) {
			if (di == null) return null; //repræsenterer den overordnede class

			if (di.ParentDiagnose != null) {
				if ((di.ParentDiagnose).SKSCode.StartsWith(CONST_DEPARTMENT_JOURNAL_SKSCODE_PREFIX)) {
					return (di.ParentDiagnose);
				} else {
					return GetDepartmentJournalObjectForDiagnose(di.ParentDiagnose);
				}
			} else {
				return null;
			}
		}

		/// <summary>
		/// Uses the first linked diagnose, like GetDepartmentJournalForIntervention.
		/// </summary>
		public static DiagnoseItem GetDepartmentJournalObjectForIntervention(InterventionItem ii) {
			if (ii == null) return null;
			if ((ii.Diagnoses != null) && (ii.Diagnoses.Count > 0)) {
				return GetDepartmentJournalObjectForDiagnose(ii.Diagnoses[0]);
			} else {
				return null;
			}
		}



		/// <summary>
		/// Intern funktion der tilføjer style til en ListViewItem
		/// </summary>
		/// <param name="lvi"></param>
		/// <param name="di"></param>
		protected static void addStyle(ListViewItem lvi, JournalBaseItem di) {
			// The type test is exact, so only items whose runtime type is DiagnoseItem itself are
			// checked. Such a diagnose gets styling only when the first entry of its statusHistory
			// is TMTABA01. Other item types always go on to the metadata checks.
			if ((di.GetType() == typeof(DiagnoseItem)) && (di.statusHistory[0].SKScode != "TMTABA01")) {
				return;
			}
			//Hvis termen (SKS-koden) er understreget og har en farve angivet i metadata
			//(f.eks. syfilissårssymbolet), så behandles dette først, eftersom det
			//vil doppe "stop-objekt" formateringen om det overlapper
			if (di.Metadata != null) {
				if (di.Metadata.ColorContinuationLine != null) { //da denne refererer til et nullable int, skal vi først se om den altså har noget indhold
					// The stored int is an ARGB value. Rebuilding the colour from R, G and B alone
					// makes it fully opaque, so a stored alpha of zero cannot make the text
					// invisible.
					System.Drawing.Color colorTmp = System.Drawing.Color.FromArgb((int)di.Metadata.ColorContinuationLine);
					colorTmp = System.Drawing.Color.FromArgb(colorTmp.R, colorTmp.G, colorTmp.B); //se bort fra den eventuelle Alfa-kanal som er med hér
					lvi.ForeColor = colorTmp;
				}
				//Hvis journalobjektet bærer et flag om at være oprindeligt fra multi-import,
				//så danner vi en bold skrift, til fremhævning
				if ((di.Metadata.ToothStatus != null) && (di.Metadata.ToothStatus.ToString() != "") && ((int.Parse(di.Metadata.ToothStatus) & 8) != 0)) {
					lvi.Font = new System.Drawing.Font(lvi.Font, FontStyle.Bold);
				}
			}
		}

		/// <summary>
		/// The four overloads differ only in their parameter type. Each rejects a null item before
		/// addStyle dereferences it.
		/// </summary>
		public static void addStyleToListViewItem(ListViewItem lvi, DiagnoseItem item) {
			if (item == null) throw (new Exception("You must pass a non-null item to this function"));
			addStyle(lvi, item);
		}

		public static void addStyleToListViewItem(ListViewItem lvi, InterventionItem item) {
			if (item == null) throw (new Exception("You must pass a non-null item to this function"));
			addStyle(lvi, item);
		}

		public static void addStyleToListViewItem(ListViewItem lvi, MaterialItem item) {
			if (item == null) throw (new Exception("You must pass a non-null item to this function"));
			addStyle(lvi, item);
		}

		public static void addStyleToListViewItem(ListViewItem lvi, ResultItem item) {
			if (item == null) throw (new Exception("You must pass a non-null item to this function"));
			addStyle(lvi, item);
		}

		public static bool IsInterventionStopped(InterventionItem i) {
			// Treats six status codes as stopped. This is one more than
			// IsInterventionStoppedSCHEMAMANAGER, which does not include TMTABB10.
			return (i.Status.SKScode == "TMTABB02" || i.Status.SKScode == "TMTABB10" || i.Status.SKScode == "TMTABB04" || i.Status.SKScode == "TMTABB05" || i.Status.SKScode == "TMTAB02" || i.Status.SKScode == "TMTABB08");
		}
		public static bool IsInterventionStoppedSCHEMAMANAGER(InterventionItem objII) {	
				if (objII.Status.SKScode.Equals("TMTAB02")) //ButStyret, afslut
					return true;
				if (objII.Status.SKScode.Equals("TMTABB02")) //Stoppet (tilbud afbrudt under forløb)
					return true;


				if (objII.Status.SKScode.Equals("TMTABB04")) //Begrundet for
					return true;
				if (objII.Status.SKScode.Equals("TMTABB05")) //Med hensigt mht.
					return true;
				if (objII.Status.SKScode.Equals("TMTABB08")) //Udeblivelse
					return true;

				return false;

		}

		/// <summary>
		/// Reloads cbm, then returns the first diagnose with this code whose status is TMTABA01. If
		/// none exists, it creates one at location 313 with that status and commits it.
		/// </summary>
		public static DiagnoseItem SelectJournal(string SKSKode, ContinuationBusinessManager cbm) {
			try{
				cbm.refresh(false);
				foreach (DiagnoseItem di in cbm.Diagnoses) {
					if ((di.SKSCode == SKSKode) && (di.Status != null) && (di.Status.SKScode == "TMTABA01")){
						return di;
					}
				}
				cbm.Edit();
				DiagnoseItem newDi = cbm.createDiagnoseItem(SKSKode, new LocationReference(313));
				newDi.Status.SKScode = "TMTABA01";
				cbm.Commit();
				return newDi;
			}catch{
				if (cbm.InEditMode){
					cbm.Cancel();
				}
				return null;
			}
		}

		/// <summary>
		/// Generer Journalnoter for alle opstillede events
		/// </summary>
		/// <param name="patientEvents">ArrayList af PrireRel.General.PatientEventObject</param>
		/// <param name="documenter">Bruger som journalnoterede hændelsen</param>
		/// <param name="decider">Bruger som udførte (afviklede) hændelsen</param>
		public static void AddEventNotes(ArrayList patientEvents, User documenter, DentistObject decider)
		{
			int negativeGepjId = 0; //Forskellige diagnoser skal have forskellige negative ID'er
			JournalEntryObject je;
			List<JournalEntryObject> jeList = new List<JournalEntryObject>();
			foreach (PatientEventObject o in patientEvents) {
				if (o.EntityId != null) {
					je = new JournalEntryObject();
					je.PatientId = (int)o.EntityId;
					// Each note gets its own negative GepjId: -1, -2 and so on. Events without an
					// EntityId are skipped and use up no number, so events one, three and four get
					// -1, -2 and -3.
					negativeGepjId--;
					je.DiagnosisGepjId = negativeGepjId;
					je.DiagnosisClassId = "TMTAR03";
					je.DiagnosisLocation = 313; //Diagnosen tilknyttes en patient og med særligt lokationsobjekt: ALLE
					if (o.Archived) { //Hvis hændelsen er blevet afviklet
						je.Note = "Afviklet hændelsen '" + o.CurrentStateText +"'.";
					} else { //Men hændelsen er hivet frem
						je.Note = "Genindsat hændelsen '" + o.CurrentStateText + "'.";
					}
					// documenter and decider are dereferenced only when an entry is built. With no
					// events that have an EntityId, they are never read.
					je.DiagnosisStatusDocumented = DateTime.Now;
					je.DiagnosisStatusDocumentedBy = documenter.UserId;
					je.DiagnosisStatusDecidedBy = decider.DentistId;
					jeList.Add(je);
				}
			}
			// All notes are written in one Create call, and no call is made when the list is
			// empty.
			if (jeList.Count > 0) {
				DataManagerFactory.JournalEntryDataManager.Create(jeList.ToArray()); 
			}
		}
		/// <summary>
		/// Den valgte klinik for sessionen, eller null hvis ingen klinik er valgt
		/// </summary>
		public static int? CurrentClinicId
		{
			get
			{
				int clinicId;
				// A configured id of -1 or lower means no clinic was chosen and is reported as
				// null. Clinic 0 is returned as 0.
				if (TMCGeneralConfig.DefaultClinicId == null) return null;
				clinicId = TMCGeneralConfig.DefaultClinicId.Value;
				//hvis der ikke er blevet valgt en klinik, må jeg også undve at søge i det 
				if (clinicId > -1) return clinicId;
				return null;
			}
		}

		/// <summary>
		/// With a session clinic, a category is accepted whose clinicId is null or that clinic, and
		/// whose dentistId is null or the user. Without a clinic, only the user's own dentistId is
		/// filtered on, with no clinic condition.
		/// </summary>
		public static DataList GetPhraseCategories(int userId)
		{
			DataFilterList list = new DataFilterList();
			//Søg kun efter klinikkode hvis brugeren har valgt en klinik til sin session
			if (JournalHelper.CurrentClinicId != null) {
				list.Add(
					new SingleFieldMultiValueFilter("clinicId")
						.Add((string)null)
						.Add(JournalHelper.CurrentClinicId.Value)
				);
				list.Add(
					new SingleFieldMultiValueFilter("dentistId")
						.Add((string)null)
						.Add(userId)
				);
			}
			else {
				list.Add(new SingleFieldFilter("dentistId", userId));
			}
            return PrireRel.CybeTor.Data.DataManagerFactory.PhraseCategoryDataManager.GetDataList(list);    
		}
		/// <summary>
		/// Tjekker for at det input der lige er fremkommet er korrekt i kontrol til decimal data type.
		/// </summary>
		/// <param name="args">the event arguments</param>
		public static void ValidateDecimalInput(PrireRel.Controls.ValidateInputEventArgs args)
		{
			// Validates a single keystroke. It accepts digits and the current culture's decimal
			// separator and negative sign. It does not check how many times a separator or sign
			// appears, or where, so each character of "1-2,3,4" passes on its own.
			char currChar = args.Char;

			//Find ud af hvad dottal separatoren skal være.
			NumberFormatInfo numberFormat = CultureInfo.CurrentCulture.NumberFormat;
			string decimalSeparator = numberFormat.NumberDecimalSeparator;
			string negativeSign = numberFormat.NegativeSign;

			if (char.IsDigit(currChar)) {
				args.IsValid = true;
				return;
			}
			// Convert.ToChar(string) needs a one-character string. The separator and sign are
			// compared as single characters.
			if (currChar.Equals(Convert.ToChar(decimalSeparator))) {
				args.IsValid = true;
				return;
			}
			if (currChar.Equals(Convert.ToChar(negativeSign))) {
				args.IsValid = true;
				return;
			}
			args.IsValid = false;
		}

		public static string MergeJournalNotes(JournalBaseItem journalBaseItem) {
			StringBuilder noteText = new StringBuilder();
			// Keeps statuses that have a signature and a non-empty note, sorts them newest first,
			// and groups them by calendar day and user. The groups follow the order in which each
			// key first appears in that sorted sequence, so the newest day comes first.
			var historyData = from BaseStatusItem status in journalBaseItem.statusHistory
							  where status.Documented != null && !string.IsNullOrEmpty(status.Note)
							  orderby status.Documented.Date descending
							  group status by new { date = status.Documented.Date.Date, userId = status.Documented.UserId } into dayUserGrp
							  select dayUserGrp;

			// Groups are separated by one empty line.
			foreach (var historyGroup in historyData) {
				//Use \n\n to separate groups (dates) (need double newline to mark empty line)
				if (noteText.Length > 0) {
					noteText.AppendFormat("{0}{0}", Environment.NewLine);
				}
				var arr = historyGroup.ToArray();
				for (int i = 0; i < arr.Length; i++) {
					var status = arr[i];
					SignOff docSig = status.Documented;
					// Only the first note of a group gets a header with the date, time and
					// initials. The inner loop then appends every remaining note of the group,
					// each after a blank line and without a header. It advances i past them, so
					// the outer loop ends after one pass.
					noteText.AppendFormat("{0} {1}: {2}", docSig.Date.ToShortDateString(), docSig.Date.ToShortTimeString(), docSig.Initials);
					noteText.AppendLine();
					// Bare \n line breaks in stored notes are turned into Environment.NewLine so
					// that they display as line breaks.
					noteText.Append(status.Note.Replace("\n", Environment.NewLine));
					for (; i + 1 < arr.Length; i++) {
						noteText.AppendLine();
						noteText.AppendLine();
						noteText.Append(arr[i + 1].Note.Replace("\n", Environment.NewLine));
					}
				}
			
			}
			return noteText.ToString();
		}

		public static string GenerateJournalListViewNote(JournalBaseItem journalBaseItem) {
			string noteText = "";
			// Only the current status note is shown, and a missing note gives "".
			if (!String.IsNullOrEmpty(journalBaseItem.Status.Note)) {
				noteText = journalBaseItem.Status.Note;
			}
			// Longer notes are cut to 250 characters plus "...". A 300-character note becomes 253
			// characters, and a note of exactly 250 is left whole.
			if (noteText.Length > 250) { //If it fills up 4 lines abort with "..."
				return noteText.Substring(0, 250) + "...";
			}
			return noteText;
		}



		/// <summary>
		/// IsWholeTooth and IsToothFace are exact opposites. Both compare the id with
		/// LastWholeTooth of the same id.
		/// </summary>
		public static bool IsWholeTooth(int anatomiId)
		{
			return anatomiId == LastWholeTooth(anatomiId);
		}

		public static bool IsToothFace(int anatomiId)
		{
			return !(anatomiId == LastWholeTooth(anatomiId));
		}

		/// <summary>
		/// Three status codes close a journal, and every other status, including codes not listed
		/// here, counts as open.
		/// </summary>
		public static bool IsJournalOpen(DiagnoseItem objDI)
		{
				if (objDI.Status.SKScode.Equals("TMTABA05")) //Der er ikke behandlingbehov / -ønske i afventning
					return false;
				if (objDI.Status.SKScode.Equals("TMTABA04")) //Symptomatisk tilbageholdes
					return false;
				if (objDI.Status.SKScode.Equals("TMTABA02")) //Journalen er lukket, ingen yderligere behandling ønskes
				return false;
				
				return true;
		}

        /// <summary>
        /// The orthodontic journal code is read from the OrtoJournal item of the
        /// DynamicJournalSKSKode keyword. If the keyword or item is missing, a warning box is shown
        /// and "" is returned, so the caller gets no exception.
        /// </summary>
        public static string ResolveOrtoSKS() {
            string dynamicOrtoSKSCode = "";
            PrireRel.General.Keyword KeywordDynamicJournalSKS = PrireRel.CybeTor.Data.DataManagerFactory.KeywordDataManager.GetKeyword("DynamicJournalSKSKode");
            if (null != KeywordDynamicJournalSKS) {
                dynamicOrtoSKSCode = KeywordDynamicJournalSKS.GetItemValue("OrtoJournal");
            }
            if (dynamicOrtoSKSCode == "") {
                System.Windows.Forms.MessageBox.Show("Den dynamiske journal SKSKode (OrtoJournal) under 'DynamicJournalSKSKode' er ikke sat korrekt.", "Fejl", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            return dynamicOrtoSKSCode;
        }

        public static DiagnoseItem ResolveCurrentOrtoJournal(ContinuationBusinessManager cbm) {
            foreach (DiagnoseItem di in cbm.Diagnoses) {
                // ResolveOrtoSKS runs again for each diagnose, repeating its keyword lookup and,
                // when the code is missing, its warning box. The first open diagnose with that
                // code is returned.
                if ((di.SKSCode == ResolveOrtoSKS()) && JournalHelper.IsJournalOpen(di)) {
                    return di;
                }
            }
            return null;
        }
        /// <summary>
        /// Loads a separate business manager for the patient. It collects the documented dates from
        /// the whole status history of every TMTDA result on every intervention. It returns null
        /// when there are none.
        /// </summary>
        public static DateTime? ResolveLatestHealthSchemaEntry(int entityId){
            PrireRel.CybeTor.Journal.BM.ContinuationBusinessManager cbm = PrireRel.CybeTor.Journal.BM.BusinessManagers.continuationBusinessManager(new PatientObject() { PatientId = entityId });
            List<DateTime> sortlist = new List<DateTime>();
            foreach (InterventionItem ii in cbm.Interventions){
                foreach (ResultItem ri in ii.Results){
                    if (ri.SKSCode == "TMTDA"){ 
                        foreach (BaseStatusItem stat in ri.statusHistory){
                            sortlist.Add(stat.Documented.Date);
                        }
                    }
                }
            }
            if (sortlist.Count > 0){
                // After Sort and Reverse, index 0 holds the latest date across all TMTDA
                // results and their status histories.
                sortlist.Sort();
                sortlist.Reverse();
                return sortlist[0];
            }else{
                return null;
            }
        }
#region Send Request
       
        /// <summary>
        /// All checks run before anything is sent. The order is the consent flag on the patient
        /// card, then the SMS template, then the email template, and the method stops with a
        /// warning box at the first one that fails. Only after all three pass are the SMS and the
        /// email sent.
        /// </summary>
        public static void SendSchemaRequestToPatient(BaseUIP uip, int patientId, RequestSchemas schema = RequestSchemas.HealthSchema)
        {
            string schemaDescript = EnumHelper.GetEnumDescriptionText(schema);

            log.DebugFormat("Request {0} from patient with id : {1}", schemaDescript, patientId);

            var currPatient = (PatientObject)PrireRel.CybeTor.Data.DataManagerFactory.PatientDataManager.GetObjectByID(patientId.ToString());

            if (!currPatient.AllowHealthSchemaRequest)
            {
                MessageBox.Show(uip.MainControl.FindForm(), "Anmodningen kan IKKE sendes pga. et fravalg på Stamkortet, fanebladet Patientstatus.",
                    string.Format("Anmodning om {0}", schemaDescript), MessageBoxButtons.OK, MessageBoxIcon.Warning);

                return;
            }

            // SMS
            var smsMessage = GenerateRequestText(currPatient, schema, 3);
            log.DebugFormat("smsMessage:{0}", smsMessage);

            if (smsMessage == null)
            {
                MessageBox.Show(uip.MainControl.FindForm(),
                    string.Format("Anmodningen kan IKKE sendes pga. at sms beskedskabelonen for manuel skema anmodning af {0} mangler.",
                    schemaDescript), string.Format("Anmodning om {0}", schemaDescript), MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            // EMAIL
            var emailMessage = GenerateRequestText(currPatient, schema, 2);
            log.DebugFormat("emailMessage:{0}", emailMessage);

            if (emailMessage == null)
            {
                MessageBox.Show(uip.MainControl.FindForm(), string.Format("Anmodningen kan IKKE sendes pga. at email beskedskabelonen for manuel skema anmodning af {0} mangler.", schemaDescript),
                    string.Format("Anmodning om {0}", schemaDescript), MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }

            //send sms
            int antalSmsGenereret = 0;
            List<string> recipientsCprsSMS = CreateRecipientsCprSMS(currPatient);
            log.Debug("SMS:");
            
            foreach (var item in recipientsCprsSMS)
            {
                log.Debug(item);
            }
            // The count is the number of recipients handed to the SMS helper. Zero recipients
            // sends nothing but does not stop the email step.
            antalSmsGenereret = sendSMS(currPatient, smsMessage, uip.LoggedUserProfile.UserId, recipientsCprsSMS);
            log.Debug("Generated sms count:" + antalSmsGenereret);

            //send email
            List<String> recipients = CreateRecipientsCprEmail(currPatient);
            log.Debug("email:");
            foreach (var item in recipients)
            {
                log.Debug(item);
            }
            int antalEmailGenereret = 0;
            string messageEmailSubject = schemaDescript;
            // The schema's description doubles as the email subject.
            antalEmailGenereret = sendEmail(currPatient, messageEmailSubject, emailMessage, uip.LoggedUserProfile.UserId, recipients);
            log.Debug("Generated email count:" + antalEmailGenereret);
            
            //Let the user know that invitations have been sent out
            string OkMessage = String.Format("Anmodning om et {0} er nu afsendt til patient og/eller relationer jf. modtagerlisten på patientens stamkort.", schemaDescript);
            // The confirmation is shown whatever the counts are, including when neither list had a
            // recipient.
            MessageBox.Show(uip.MainControl.FindForm(), OkMessage, schemaDescript, MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        static int sendSMS(PatientObject patient, string message, int userId, List<string> recipientList)
        {
            // An empty recipient list returns 0 without creating the helper.
            if (recipientList.Count == 0) return 0;
          
            var nemSMSHelper = new NemSMSHelper();
            nemSMSHelper.CreateSmsMessage(patient.Cpr, recipientList, message, userId);

			// Reports how many recipients were handed over, not a count confirmed by the SMS
			// service.
			return recipientList.Count;
        }

        /// <summary>
        /// Writes the message to a temporary text file named with the current minute. It creates
        /// one outgoing document message per recipient from that file, then copies the file into
        /// the patient's documents and links it to those messages.
        /// </summary>
        static int sendEmail(PatientObject patient, string subject, string message, int userId, List<string> recipientList)
        {
            if (recipientList.Count == 0) return 0;

            NemSMSHelper nemSMSHelper = new NemSMSHelper();
            String filePath = "";
            String documentFilename = string.Format("DigitalPost-{0}.txt", DateTime.Now.ToString("yyyyMMdd_HHmm")); ;
            filePath = nemSMSHelper.SaveToTempFile(message, documentFilename);
            List<DKALOutgoingMessageDataObject> outgoingMessageList = nemSMSHelper.CreateDocumentMessage(patient.Cpr, recipientList, subject, filePath, false, userId);
            string errorMessage = nemSMSHelper.AddToDocumentStoreAndAssociateWithSentMessages(patient.PatientId, filePath, subject, "Digital Post", outgoingMessageList); //Make copy in patient's document folder and link to dkal messages
            if (!string.IsNullOrEmpty(errorMessage))
            {
                // A storage error is shown to the user, but the messages already created still
                // count in the returned number.
                MessageBox.Show(errorMessage);
            }
                    
			return outgoingMessageList.Count;
        }

        /// <summary>
        /// Both recipient builders copy the CPR numbers from NemSMSPatientUtils into a new list,
        /// one for SMS recipients and one for digital post recipients.
        /// </summary>
        static List<string> CreateRecipientsCprSMS(PatientObject p)
        {
            List<string> recipientList = new List<string>();
            recipientList.AddRange(NemSMSPatientUtils.GetNemSMSRecipientCprs(p));
            return recipientList;
        }
        static List<string> CreateRecipientsCprEmail(PatientObject p)
        {
            List<string> recipientList = new List<string>();
            recipientList.AddRange(NemSMSPatientUtils.GetDigitalPostRecipientCprs(p));
            return recipientList;
        }

        /// <summary>
        /// Returns null when no template exists for this media, and otherwise the template with the
        /// patient's names merged in.
        /// </summary>
        static string GenerateRequestText(PatientObject patient, RequestSchemas schema, int media)
        {
            string msg = FindRequestText(schema, media);

            if (msg == null)
                return null;
            
            return CreateMergedRequestText(msg, patient);
        }
        
        /// <summary>
        /// The filters select on template type SchemaRequestManual and media alone. The schema
        /// argument appears only in the debug message.
        /// </summary>
        static string FindRequestText(RequestSchemas schema, int media)
        {
            log.DebugFormat("Resolving BookingNotificationTemplate text for schema : {0}", EnumHelper.GetEnumDescriptionText(schema));

            DataFilterList filters = new DataFilterList();
            
            filters.Add(new SingleFieldFilter("bookingNotificationTemplateType", BookingNotificationTemplateTypes.SchemaRequestManual));
            filters.Add(new SingleFieldFilter("mediaId", media.ToString()));

            DataList templateList = DataManagerFactory.BookingNotificationTemplateDataManager.GetDataList(filters);
            
            if (templateList.Count == 0)
                return null;

            // When several templates match, only the first one in the returned list is used.
            string msg = ((BookingNotificationTemplateObject)templateList.First).NotificationText;
            
            return msg;            
        }
        
        static string CreateMergedRequestText(string msg, PatientObject patient)
        {
            msg = msg.Replace("$patient_firstname$", patient.Firstname);
            // Takes the first name up to its first space, so "Anna Marie" gives "Anna" and a
            // single name is kept whole.
            msg = msg.Replace("$patient_firstfirstname$", patient.Firstname.Split(' ')[0]); //Den første efter mellemrum af fornavn
            msg = msg.Replace("$patient_lastname$", patient.Lastname);

            return msg;
        }
        #endregion
    }
}
