/*
 * Converts between the numeric anatomy ids used for tooth locations, tooth names such as "+1" or
 * "05-", grid rows and columns, and FDI numbers, and uses these conversions to filter and
 * summarise journal entries. Each tooth owns a block of six consecutive anatomy ids, milk teeth
 * 1–120 and permanent teeth 121–312. LastWholeTooth reduces any id, including the extended ranges
 * from 1000 up, to the first id of its block, and most other methods build on that. The filters
 * narrow an entry array by status, jaw, extraction or eruption; the FillGridScorCode methods then
 * write one digit per cell of a caller-owned column-by-row string array, each skipping cells
 * already filled, so the order of their calls sets which score wins. CollateEntries sorts with the
 * nested CollateSorter and groups entries that compare equal, and the orto status helpers look up
 * symbols and keyword settings through the managers passed in.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using log4net;

namespace PrireRel.Journal {

/// <summary>
/// Every member is static and no method keeps data between calls; results are returned as new
/// arrays or written into arrays passed in, though CollateEntries also reorders the array it is
/// given.
/// </summary>
public class JournalHelper {

	/// <summary>
	/// Shared log4net logger named after this class; UpperJawTooth creates its own local logger for
	/// the same type instead of using this field.
	/// </summary>
	private static ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

	/// <summary>
	/// Diagnosis status class ids. FilterRelevant and the three jaw filters keep only entries whose
	/// DiagnosisStatusClassId equals the started or the stopped value and drop the other three.
	/// </summary>
	public const string CONST_DIAG_STATUS_STOPPED = "TMTABA05";
	public const string CONST_DIAG_STATUS_ADMINISTRATIVELY_STOPPED = "TMTABA04";
	public const string CONST_DIAG_STATUS_REPLACED = "TMTABA03";
	public const string CONST_DIAG_STATUS_CANCELLED = "TMTABA02";
	public const string CONST_DIAG_STATUS_STARTET = "TMTABA01";

	public const string CONST_INTER_STATUS_STARTET = "TMTAB01";
	public const string CONST_INTER_STATUS_STOPPED = "TMTAB02";

	public const string CONST_INTER_STATUS_INTENDED = "TMTABB01";
	public const string CONST_INTER_STATUS_CANCELLED = "TMTABB02";
	public const string CONST_INTER_STATUS_SUGGESTED = "TMTABB03";
	public const string CONST_INTER_STATUS_REGRETTED = "TMTABB04";
	public const string CONST_INTER_STATUS_REJECTED = "TMTABB05";
	public const string CONST_INTER_STATUS_PAUSE = "TMTABB06";
	public const string CONST_INTER_STATUS_CONFIRMED = "TMTABB07";
	public const string CONST_INTER_STATUS_TERMINATED = "TMTABB08";
	public const string CONST_INTER_STATUS_IN_PROGRESS = "TMTABB09";
	public const string CONST_INTER_STATUS_COMPLETED = "TMTABB10";

	public const string CONST_RESULT_STATUS_STARTET = "TMTABD01";
	public const string CONST_RESULT_STATUS_SEEN = "TMTABD02";
	public const string CONST_RESULT_STATUS_FACTUAL_ERROR = "TMTABD03";

	/// <summary>
	/// These two reuse values from the groups above: COMPLETE equals CONST_INTER_STATUS_COMPLETED
	/// and ERROR equals CONST_RESULT_STATUS_FACTUAL_ERROR, so a comparison against either name
	/// matches the same code.
	/// </summary>
	public const string CONST_RESULT_STATUS_COMPLETE = "TMTABB10";
	public const string CONST_RESULT_STATUS_ERROR = "TMTABD03";

	/// <summary>
	/// Static fields rather than const, so they are read at run time and could be reassigned;
	/// CONST_SKS_TYPE_CODED_EVENT_SPACE holds the same value that GetOrtoStatusList passes as a
	/// literal.
	/// </summary>
	public static string CONST_SKS_TYPE_GROUP = "TMTAA00";
	public static string CONST_SKS_TYPE_DIAGNOSE = "TMTAA01";
	public static string CONST_SKS_TYPE_INTERVENTION = "TMTAA02";
	public static string CONST_SKS_TYPE_INTERVENTION_RESULT = "TMTAA24";

	public static string CONST_SKS_TYPE_CODED_EVENT_SPACE = "TMTAA25";

	public static string CONST_CLINIC_JOURNAL_SKSCODE_PREFIX = "TMTJOUR";
	public static string CONST_ODONT_CAUSE_SKSCODE_PREFIX = "ZDW30";
	public static string CONST_EXAMINATION_SKSCODE_PREFIX = "DZ00";

	public const string CONST_DIAG_CLASS_ID_SYSTEM = "TMTAR01";
	public const string CONST_DIAG_CLASS_ID_NOTE = "TMTAR02";

	public const string CONST_DIAG_ADM_NOTE = "TMTAR03";
	public const string CONST_DIAG_BOOKING_NOTE = "TMTAR04";
	public const string CONST_DIAG_ORTO_NOTE = "TMTAR05";
	public const string CONST_DIAG_TRAUMA_NOTE = "TMTAR06";
	public const string CONST_DIAG_CAVE_NOTE = "TMTAR07";
	public const string CONST_DIAG_TASKLIST_NOTE = "TMTAR08";
	public const string CONST_DIAG_PRESCRIPTION_NOTE = "TMTAR09";
	public const string CONST_DIAG_DOKUMENT_NOTE = "TMTAR10";
	public const string CONST_DIAG_KVALIFICER_NOTE = "TMTAR11";
	public const string CONST_DIAG_GIRO_NOTE = "TMTAR12";

	public const string CONST_DIAG_BOOKING_CREATE_NOTE = "TMTAR13";
	public const string CONST_DIAG_BOOKING_REMOVE_NOTE = "TMTAR14";
	public const string CONST_DIAG_BOOKING_UPDATE_NOTE = "TMTAR15";

	/// <summary>
	/// Diagnosis locations at or above this value are treated by FilterUpperJaw, FilterLowerJaw and
	/// FilterNoJaw as belonging to the patient rather than to a tooth; it is one past the last
	/// permanent anatomy id, 312.
	/// </summary>
	public const int CONST_DIAG_LOCATION_PATIENT = 313;

	/// <summary>
	/// The '&amp;' marks the following letter as the WinForms keyboard mnemonic of the control that
	/// shows the label.
	/// </summary>
	public const string CONST_LABEL_DIAG_STATUS_ADMINISTRATIVE_STOPPED = "&Afslut administrativt";
	public const string CONST_LABEL_DIAG_STATUS_CANCEL = "Af&krft diagnose";

	public const string CONST_MSG_MISSING_DECIDER_ID = "Der skal vælges en behandler";

	/// <summary>
	/// FilterInvalidStuff, FilterMilkStuff and FillGridTandStatus compare DiagnosisClassId against
	/// these two codes exactly.
	/// </summary>
	public const string CONST_TOOTH_APPEARING_DIAGNOSIS = "DK007Q";
	public const string CONST_TOOTH_FALLOUT			    = "DK007R";


	/// <summary>
	/// Lists ending in a comma are searched with IndexOf(code + ","), so "DK020" is found in
	/// CONST_DIAG_INITIAL_CARIES, while a shorter prefix such as "DK02" is not, because "DK02," is
	/// not a substring.
	/// </summary>
	public const string CONST_DIAG_EXAMINATION = "DZ012,";


	public const string CONST_DIAG_INITIAL_CARIES = "DK025I,DK020,";
	public const string CONST_DIAG_CHRONIC_CARIES = "DK025A,DK023,";

	public const string CONST_DIAG_SECONDARY_CARIES = "DK025H,";
	public const string CONST_DIAG_CARIES_CAUSA = "ZDW30A";
	/// <summary>
	/// Prefixes tested with StartsWith. The caries prefix also matches the codes in the initial,
	/// chronic and secondary lists, which is why FillGridScorCode1 excludes those lists explicitly.
	/// </summary>
	public const string CONST_DIAG_CARIES_GROUP = "DK02";
	public const string CONST_DIAG_TRAUME_GROUP = "DT148";

	public const string CONST_INTER_FILLING_GROUP = "BEOA";
	public const string CONST_INTER_ROOT_GROUP = "BEOB";
	public const string CONST_INTER_EXTRACTION = "KEBA00,KEBA10,KEBA99,";
	public const string CONST_INTER_LOSS_OF_TOOTH = "?";
	public const string CONST_INTER_FISSURE = "BEOC0,BEOC1,";

	/// <summary>
	/// Score codes by digit; numbers 4 to 8 pair a diagnosis code with an intervention code.
	/// </summary>
	public const string CONST_SCOR_DIAG_0 = "DK025I";
	public const string CONST_SCOR_DIAG_1 = "DK025";
	public const string CONST_SCOR_DIAG_2 = "DK025H";
	public const string CONST_SCOR_DIAG_3 = "DT148A";
	public const string CONST_SCOR_DIAG_4 = "ZDW30A";
	public const string CONST_SCOR_INTER_4 = "BEOA";
	public const string CONST_SCOR_DIAG_5 = "ZDW30A";
	public const string CONST_SCOR_INTER_5 = "BEOB";
	public const string CONST_SCOR_DIAG_6 = "TMTTMPS14";
	public const string CONST_SCOR_INTER_6 = "KEBA00";
	public const string CONST_SCOR_DIAG_7 = "TMTTMPS15";
	public const string CONST_SCOR_INTER_7 = "KEBA00";
	public const string CONST_SCOR_DIAG_8 = "ZDW30C";
	public const string CONST_SCOR_INTER_8 = "BEOC0";
	public const string CONST_SCOR_DIAG_9 = "DK025A";
	public const string CONST_SCOR_GINGIV_DIAG = "DK050";
	public const string CONST_SCOR_MARG_DIAG = "DK052B";
	public const string CONST_POCHE_EXAMINATION = "TMTTMPD4t";

	/// <summary>
	/// The 52 tooth names that FilterInvalidStuff walks through: 16 permanent '+' names (8+ … +8),
	/// 16 permanent '-' names (8- … -8), then 10 milk '+' and 10 milk '-' names. A new array is
	/// built on each call.
	/// </summary>
	public static string[] ToothNames ()
	{
		string[] ReturnList = {"8+", "7+", "6+", "5+", "4+", "3+", "2+", "1+", "+1", "+2", "+3", "+4", "+5", "+6", "+7", "+8",
		"8-", "7-", "6-", "5-", "4-", "3-", "2-", "1-", "-1", "-2", "-3", "-4", "-5", "-6", "-7", "-8", "05+", "04+", "03+", "02+",
		"01+", "+01", "+02", "+03", "+04", "+05", "05-", "04-", "03-", "02-", "01-", "-01", "-02", "-03", "-04", "-05"};
		return ReturnList;
	}

	/// <summary>
	/// Maps a milk-tooth id to the id at the same offset in the permanent tooth's block at the same
	/// card position. Ids 1–60 shift by 138, so 1 ("-05") becomes 139 ("-5"); ids 61–120 shift by
	/// 174, so 115 ("05+") becomes 289 ("5+"). The offset inside the six-id block is kept. Ids
	/// outside 1–120 give -1.
	/// </summary>
	public static int PermanentToothAnatomyIdEquivalent (int MilkToothAnatomyId)
	{

		if (MilkToothAnatomyId <= 0 || MilkToothAnatomyId > 120) {
			return -1;
		} else if (MilkToothAnatomyId <= 60) {
			return MilkToothAnatomyId + 138;
		} else {
			return MilkToothAnatomyId + 174;
		}
	}

	/// <summary>
	/// Reverse of PermanentToothAnatomyIdEquivalent: 139–198 subtract 138 and 235–294 subtract 174,
	/// so 289 gives 115. The first condition returns -1 for ids up to 138 and for the permanent
	/// blocks 199–234 and 295–312, the teeth at card positions that have no milk tooth.
	/// </summary>
	public static int MilkToothAnatomyIdEquivalent (int PermanentToothAnatomyId)
	{

		if (PermanentToothAnatomyId <= 120 | (PermanentToothAnatomyId > 120 & PermanentToothAnatomyId <= 138) | (PermanentToothAnatomyId > 198 & PermanentToothAnatomyId <= 216) | (PermanentToothAnatomyId > 216 & PermanentToothAnatomyId <= 234) | (PermanentToothAnatomyId > 294 & PermanentToothAnatomyId <= 312)) {
			return -1;
		} else if (PermanentToothAnatomyId <= 234) {
			return PermanentToothAnatomyId - 138;
		} else {
			return PermanentToothAnatomyId - 174;
		}
	}

	/// <summary>
	/// Both lists hold 20 names in matching positions, so index i pairs a permanent tooth with the
	/// milk tooth at the same card position, e.g. "5+" with "05+"; FilterMilkStuff reads the two
	/// lists by the same index.
	/// </summary>
	public static string[] PermanentToothNamesWithMilkBrothers ()
	{
		string[] ReturnList = {"5+", "4+", "3+", "2+", "1+", "+1", "+2", "+3", "+4", "+5", "5-", "4-", "3-", "2-", "1-", "-1", "-2", "-3", "-4", "-5"};
		return ReturnList;
	}

	public static string[] MilkToothNamesWithPermanentBrothers ()
	{
		string[] ReturnList = {"05+", "04+", "03+", "02+", "01+", "+01", "+02", "+03", "+04", "+05", "05-", "04-", "03-", "02-",
		"01-", "-01", "-02", "-03", "-04", "-05"};
		return ReturnList;
	}


	/// <summary>
	/// Upper jaw means card index 16 or more, i.e. the '+' teeth: 217 ("+8") gives index 16 and
	/// true, 211 ("8-") gives 15 and false, and milk "+05" (61) gives 19 and true. An index above
	/// 31 is only logged at debug level and still returns true.
	/// </summary>
	public static bool UpperJawTooth (int anatomiId)
	{
		// Local logger for the same declaring type, so it writes through the same log4net logger
		// as the static field.
		ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
		int idx = AnatomyIdToToothCardIndex(anatomiId);
		if (idx > 31) {
			log.Debug("UpperJaw Determination");
			log.Debug("AARG : " + idx + " is not a valid tooth (anatomiId=" + anatomiId);
		}
		if (idx >= 16) {
			return true;
		} else {
			return false;
		}
	}

	/// <summary>
	/// Any id above 120 counts as permanent, including the extended ids from 1000 up; 120 and
	/// below, also 0 and negative values, count as milk.
	/// </summary>
	public static bool PermanentTooth (int anatomiId)
	{
		if (anatomiId > 120) {
			return true;
		} else {
			return false;
		}
	}

	/// <summary>
	/// Card index 0–31 of a tooth. Permanent teeth use their whole-tooth id: (121 - 120) / 6 = 0
	/// for "-8" up to (307 - 120) / 6 = 31 for "8+". Milk teeth take the card index of the
	/// permanent tooth in their column: ids 1–60 map to 3–12 and 61–120 to 19–28, so id 1 ("-05")
	/// gets 3, like 139 ("-5"). Integer division drops the offset inside the block.
	/// </summary>
	public static int AnatomyIdToToothCardIndex (int anatomiId)
	{
		int idx = 0;

		if (PermanentTooth(anatomiId)) {
			idx = Convert.ToInt32((LastWholeTooth(anatomiId) - 120) / 6);
		} else {
			const int milktoothLimit = 61;
			if (anatomiId < milktoothLimit) {
				idx = Convert.ToInt32(3 + (anatomiId - 1) / 6);
			} else {
				idx = Convert.ToInt32(19 + (anatomiId - milktoothLimit) / 6);
			}
		}
		return idx;
	}

	/// <summary>
	/// True when the whole tooth of the id is one of the teeth named 1 to 3 in any quadrant,
	/// permanent or milk, 24 names checked in turn. Each name goes through
	/// CalcAnatomiIdFromToothName, so that table defines what counts as front, and every id of the
	/// same block gives the same answer.
	/// </summary>
	public static bool IsAnatomyIdFrontTooth (int AnatomyId)
	{

		int Last = LastWholeTooth(AnatomyId);


		if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("3+")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("2+")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("1+")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("+1")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("+2")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("+3")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("3-")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("2-")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("1-")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("-1")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("-2")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("-3")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("03+")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("02+")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("01+")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("+03")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("+02")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("+01")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("03-")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("02-")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("01-")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("-03")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("-02")) {
			return true;
		} else if (Convert.ToDouble(Last) == CalcAnatomiIdFromToothName("-01")) {
			return true;
		} else {
			return false;
		}
	}

	/// <summary>
	/// Row within a tooth's column, from the offset 0–5 of the id inside its six-id block. Offsets
	/// 2–5 map straight to rows 2–5; offsets 0 and 1 give row 1, except on front teeth, where they
	/// fall into row 2. For example 277 ("3+", front) gives row 2 and 284 (offset 1 of "4+") gives
	/// row 1.
	/// </summary>
	public static int AnatomyIdToGridRow (int AnatomyId)
	{
		switch (AnatomyId - LastWholeTooth(AnatomyId)) {
			case 0:
			case 1: {
				if (IsAnatomyIdFrontTooth(AnatomyId)) {
					return 2;
				} else {
					return 1;
				}
			}
			case 2: {
				return 2;
			}
			case 3: {
				return 3;
			}
			case 4: {
				return 4;
			}
			case 5: {
				return 5;
			}
			// Offsets outside 0–5 land here, for instance ids from 1000 up, whose whole tooth lies
			// far below them (1166 maps to 61), so they share row 0 with the status row of
			// FillGridTandStatus.
			default: {
				return 0;
			}
		}
	}

	/// <summary>
	/// Column 0–15 from the whole tooth's card index, with the upper jaw folded onto the lower
	/// (index minus 16) and the order reversed by |idx - 15|. So "-8" (index 0) and "+8" (16) both
	/// give column 15, and "8-" (15) and "8+" (31) give column 0. Milk teeth share columns with
	/// their permanent counterparts: "-05" and "-5" both give 12.
	/// </summary>
	public static int AnatomyIdToGridColumn (int AnatomyId)
	{
		int idx = AnatomyIdToToothCardIndex(LastWholeTooth(AnatomyId));
		if (idx >= 16) {
			idx = idx - 16;
		}
		return Math.Abs(idx - 15);
	}

	/// <summary>
	/// Inverse of AnatomyIdToToothCardIndex, returning the first id of the tooth's block. Permanent
	/// teeth accept any index (16 gives 217, "+8"); milk teeth exist only at indexes 3–12 (giving
	/// 1–55) and 19–28 (giving 61–115), and any other index returns -1.
	/// </summary>
	public static int CalcAnatomiIdFromIndex (int idx, bool ispermanent)
	{
		if (ispermanent) {
			return (120 + idx * 6 + 1);
		} else {
			if ((idx > 2 & idx < 13)) {
				return ((idx - 3) * 6 + 1);
			} else if ((idx > 18 & idx < 29)) {
				return (60 + (idx - 19) * 6 + 1);
			} else {
				return -1;
			}
		}
	}


	/// <summary>
	/// Returns the first id of the six-id block that holds the given id; every tooth-level
	/// comparison in this class uses it so that all ids of one tooth count alike. Ids below 1000
	/// round down: 284 gives 6 * 47 + 1 = 283. Ids above 27207 match no range and return -1.
	/// </summary>
	public static int LastWholeTooth (int anatomiId)
	{ // The id of some tooth in front of 'tooth'

		int LastWholeTooth = -1;

		// It is a not a new permanent tooth (not in line with the others)
		if (anatomiId < 1000) {
			int idx = 0;
			// DivRem truncates toward zero, so ids -4 to 0 give quotient 0 and map to 1; a missing
			// location, which Convert.ToInt32 turns into 0 in the callers here, therefore counts
			// as id 1.
			int toothIndex = Math.DivRem((anatomiId - 1), 6, out idx);
			LastWholeTooth = 6 * toothIndex + 1;
		}

		// Ids 1000–3339 form 45 runs of 52; the position in a run (0–51) picks one of the 52
		// teeth, so 1166 (run 3, position 10) gives 1 + 10 * 6 = 61.
		if (anatomiId >= 1000 && anatomiId <= 3339) {
			int offset = anatomiId - 1000;
			int block = offset / 52;
			int position = offset - (block * 52);
			LastWholeTooth = 1 + position * 6;
		}

		// Ids 3340–27207 form 52 runs of 459, one run per tooth, so the run number itself picks
		// the tooth: 3340 + 459 * 2 = 4258 gives 1 + 2 * 6 = 13.
		if (anatomiId >= 3340 && anatomiId <= 27207) {
			const int MagicNumber = 3340;
			int offset = anatomiId - MagicNumber;
			int block = offset / 459;
			LastWholeTooth = 1 + block * 6;
		}
		return LastWholeTooth;
	}

	/// <summary>
	/// Same as AnatomyIdToToothCardIndex for milk teeth, but the permanent branch divides the raw
	/// id rather than the whole-tooth id, so the sixth id of a block moves to the next index: 126
	/// gives (126 - 120) / 6 = 1, where AnatomyIdToToothCardIndex gives 0.
	/// </summary>
	public static int CalcToothIndex (int anatomiId)
	{
		int idx = 0;
		if (!PermanentTooth(anatomiId)) {
			const int milktoothLimit = 61;
			if (anatomiId < milktoothLimit) {
				idx = Convert.ToInt32(3 + (anatomiId - 1) / 6);
			} else {
				idx = Convert.ToInt32(19 + (anatomiId - milktoothLimit) / 6);
			}
		} else {
			idx = Convert.ToInt32((anatomiId - 120) / 6);
		}
		return idx;
	}

	/// <summary>
	/// Returner nye lateraliseringstal i forhold til den der overgives
	/// </summary>
	public static string CalcToothLateralityNameFromAnatomiId (int AnatomyId)
	{
		// Offset 1–5 of the id inside its six-id block as text, e.g. 285 gives "2"; the first id
		// of a block (offset 0) gives null rather than "0".
		int offset = AnatomyId - LastWholeTooth(AnatomyId);
		if (offset == 0) {
			return null;
		} else {
			return Convert.ToString(offset);
		}
	}

	/// <summary>
	/// Return tooth name based on anatomiId
	/// </summary>
	public static string CalcToothNameFromAnatomiId (int AnatomyId)
	{
		// Name of the tooth whose block holds the id, in the same naming as
		// CalcAnatomiIdFromToothName, so the two round-trip for whole-tooth ids: 265 gives "1+"
		// and "1+" gives 265.
		switch (LastWholeTooth(AnatomyId)) {
			//(5-)
			case 1:
				return "-05";
			//(4-)
			case 7:
				return "-04";
			//(3-)
			case 13:
				return "-03";
			//(2-)
			case 19:
				return "-02";
			//(1-)
			case 25:
				return "-01";
			//(-1)
			case 31:
				return "01-";
			//(-2)
			case 37:
				return "02-";
			//(-3)
			case 43:
				return "03-";
			//(-4)
			case 49:
				return "04-";
			//(-5)
			case 55:
				return "05-";
			//(+5)
			case 61:
				return "+05";
			//(+4)
			case 67:
				return "+04";
			//(+3)
			case 73:
				return "+03";
			//(+2)
			case 79:
				return "+02";
			//(+1)
			case 85:
				return "+01";
			//(5+)
			case 91:
				return "01+";
			//(4+)
			case 97:
				return "02+";
			//(3+)
			case 103:
				return "03+";
			//(2+)
			case 109:
				return "04+";
			//(1+)
			case 115:
				return "05+";
			//1-
			case 121:
				return "-8";
			//2-
			case 127:
				return "-7";
			//3-
			case 133:
				return "-6";
			//4-
			case 139:
				return "-5";
			//5-
			case 145:
				return "-4";
			//6-
			case 151:
				return "-3";
			//7-
			case 157:
				return "-2";
			//8-
			case 163:
				return "-1";
			//(1-)
			case 169:
				return "1-";
			//(2-)
			case 175:
				return "2-";
			//(3-)
			case 181:
				return "3-";
			//(4-)
			case 187:
				return "4-";
			//(5-)
			case 193:
				return "5-";
			//(6-)
			case 199:
				return "6-";
			//(7-)
			case 205:
				return "7-";
			//(8-)
			case 211:
				return "8-";
			//(+1)
			case 217:
				return "+8";
			//(+2)
			case 223:
				return "+7";
			//(+3)
			case 229:
				return "+6";
			//(+4)
			case 235:
				return "+5";
			//(+5)
			case 241:
				return "+4";
			//(+6)
			case 247:
				return "+3";
			//(+7)
			case 253:
				return "+2";
			//(+8)
			case 259:
				return "+1";
			//(1+)
			case 265:
				return "1+";
			//(2+)
			case 271:
				return "2+";
			//(3+)
			case 277:
				return "3+";
			//(4+)
			case 283:
				return "4+";
			//(5+)
			case 289:
				return "5+";
			//(6+)
			case 295:
				return "6+";
			//(7+)
			case 301:
				return "7+";
			//(8+)
			case 307:
				return "8+";
			// Any other whole-tooth value, including -1 for ids above 27207, ends here.
			default:
				return "N/A";
		}
	}

	/// <summary>
	/// Whole-tooth id for a tooth name, the inverse of CalcToothNameFromAnatomiId. Matching is
	/// exact and case-sensitive, so any other spelling returns -1, and a null name also falls
	/// through to the default.
	/// </summary>
	public static int CalcAnatomiIdFromToothName (string ToothName)
	{
		switch (ToothName) {
			//(5-)
			case "-05":
				return 1;
			//(4-)
			case "-04":
				return 7;
			//(3-)
			case "-03":
				return 13;
			//(2-)
			case "-02":
				return 19;
			//(1-)
			case "-01":
				return 25;
			//(-1)
			case "01-":
				return 31;
			//(-2)
			case "02-":
				return 37;
			//(-3)
			case "03-":
				return 43;
			//(-4)
			case "04-":
				return 49;
			//(-5)
			case "05-":
				return 55;
			//(+5)
			case "+05":
				return 61;
			//(+4)
			case "+04":
				return 67;
			//(+3)
			case "+03":
				return 73;
			//(+2)
			case "+02":
				return 79;
			//(+1)
			case "+01":
				return 85;
			//(5+)
			case "01+":
				return 91;
			//(4+)
			case "02+":
				return 97;
			//(3+)
			case "03+":
				return 103;
			//(2+)
			case "04+":
				return 109;
			//(1+)
			case "05+":
				return 115;
			//1-
			case "-8":
				return 121;
			//2-
			case "-7":
				return 127;
			//3-
			case "-6":
				return 133;
			//4-
			case "-5":
				return 139;
			//5-
			case "-4":
				return 145;
			//6-
			case "-3":
				return 151;
			//7-
			case "-2":
				return 157;
			//8-
			case "-1":
				return 163;
			//(1-)
			case "1-":
				return 169;
			//(2-)
			case "2-":
				return 175;
			//(3-)
			case "3-":
				return 181;
			//(4-)
			case "4-":
				return 187;
			//(5-)
			case "5-":
				return 193;
			//(6-)
			case "6-":
				return 199;
			//(7-)
			case "7-":
				return 205;
			//(8-)
			case "8-":
				return 211;
			//(+1)
			case "+8":
				return 217;
			//(+2)
			case "+7":
				return 223;
			//(+3)
			case "+6":
				return 229;
			//(+4)
			case "+5":
				return 235;
			//(+5)
			case "+4":
				return 241;
			//(+6)
			case "+3":
				return 247;
			//(+7)
			case "+2":
				return 253;
			//(+8)
			case "+1":
				return 259;
			//(1+)
			case "1+":
				return 265;
			//(2+)
			case "2+":
				return 271;
			//(3+)
			case "3+":
				return 277;
			//(4+)
			case "4+":
				return 283;
			//(5+)
			case "5+":
				return 289;
			//(6+)
			case "6+":
				return 295;
			//(7+)
			case "7+":
				return 301;
			//(8+)
			case "8+":
				return 307;
			default:
				return -1;
		}
	}

	/// <summary>
	/// The 20 milk whole-tooth ids as boxed ints, in the same order as the milk part of ToothNames.
	/// </summary>
	public static ArrayList MilkAnatomiIds ()
	{
		ArrayList Tester = new ArrayList();
		Tester.Add(CalcAnatomiIdFromToothName("05+"));
		Tester.Add(CalcAnatomiIdFromToothName("04+"));
		Tester.Add(CalcAnatomiIdFromToothName("03+"));
		Tester.Add(CalcAnatomiIdFromToothName("02+"));
		Tester.Add(CalcAnatomiIdFromToothName("01+"));
		Tester.Add(CalcAnatomiIdFromToothName("+01"));
		Tester.Add(CalcAnatomiIdFromToothName("+02"));
		Tester.Add(CalcAnatomiIdFromToothName("+03"));
		Tester.Add(CalcAnatomiIdFromToothName("+04"));
		Tester.Add(CalcAnatomiIdFromToothName("+05"));
		Tester.Add(CalcAnatomiIdFromToothName("05-"));
		Tester.Add(CalcAnatomiIdFromToothName("04-"));
		Tester.Add(CalcAnatomiIdFromToothName("03-"));
		Tester.Add(CalcAnatomiIdFromToothName("02-"));
		Tester.Add(CalcAnatomiIdFromToothName("01-"));
		Tester.Add(CalcAnatomiIdFromToothName("-01"));
		Tester.Add(CalcAnatomiIdFromToothName("-02"));
		Tester.Add(CalcAnatomiIdFromToothName("-03"));
		Tester.Add(CalcAnatomiIdFromToothName("-04"));
		Tester.Add(CalcAnatomiIdFromToothName("-05"));
		return Tester;
	}

	/// <summary>
	/// The 32 permanent whole-tooth ids as boxed ints, in the same order as the permanent part of
	/// ToothNames.
	/// </summary>
	public static ArrayList PermanentTeethAnatomyIds ()
	{
		ArrayList Tester = new ArrayList();
		Tester.Add(CalcAnatomiIdFromToothName("8+"));
		Tester.Add(CalcAnatomiIdFromToothName("7+"));
		Tester.Add(CalcAnatomiIdFromToothName("6+"));
		Tester.Add(CalcAnatomiIdFromToothName("5+"));
		Tester.Add(CalcAnatomiIdFromToothName("4+"));
		Tester.Add(CalcAnatomiIdFromToothName("3+"));
		Tester.Add(CalcAnatomiIdFromToothName("2+"));
		Tester.Add(CalcAnatomiIdFromToothName("1+"));
		Tester.Add(CalcAnatomiIdFromToothName("+1"));
		Tester.Add(CalcAnatomiIdFromToothName("+2"));
		Tester.Add(CalcAnatomiIdFromToothName("+3"));
		Tester.Add(CalcAnatomiIdFromToothName("+4"));
		Tester.Add(CalcAnatomiIdFromToothName("+5"));
		Tester.Add(CalcAnatomiIdFromToothName("+6"));
		Tester.Add(CalcAnatomiIdFromToothName("+7"));
		Tester.Add(CalcAnatomiIdFromToothName("+8"));
		Tester.Add(CalcAnatomiIdFromToothName("8-"));
		Tester.Add(CalcAnatomiIdFromToothName("7-"));
		Tester.Add(CalcAnatomiIdFromToothName("6-"));
		Tester.Add(CalcAnatomiIdFromToothName("5-"));
		Tester.Add(CalcAnatomiIdFromToothName("4-"));
		Tester.Add(CalcAnatomiIdFromToothName("3-"));
		Tester.Add(CalcAnatomiIdFromToothName("2-"));
		Tester.Add(CalcAnatomiIdFromToothName("1-"));
		Tester.Add(CalcAnatomiIdFromToothName("-1"));
		Tester.Add(CalcAnatomiIdFromToothName("-2"));
		Tester.Add(CalcAnatomiIdFromToothName("-3"));
		Tester.Add(CalcAnatomiIdFromToothName("-4"));
		Tester.Add(CalcAnatomiIdFromToothName("-5"));
		Tester.Add(CalcAnatomiIdFromToothName("-6"));
		Tester.Add(CalcAnatomiIdFromToothName("-7"));
		Tester.Add(CalcAnatomiIdFromToothName("-8"));
		return Tester;
	}

	/// <summary>
	/// Order is kept and a new array is returned; the input array is left as it is.
	/// </summary>
	public static JournalEntryObject[] FilterRelevant (JournalEntryObject[] entries)
	{
		List<JournalEntryObject> rList = new List<JournalEntryObject>();
		foreach (JournalEntryObject je in entries) {
			if (Convert.ToString(je.DiagnosisStatusClassId) == CONST_DIAG_STATUS_STARTET | Convert.ToString(je.DiagnosisStatusClassId) == CONST_DIAG_STATUS_STOPPED) {
				rList.Add(je);
			}
		}
		return rList.ToArray();
	}


	/// <summary>
	/// Same status test as FilterRelevant, then skips patient-level locations (313 and above) and
	/// keeps entries that UpperJawTooth places on card index 16 or more.
	/// </summary>
	public static JournalEntryObject[] FilterUpperJaw (JournalEntryObject[] AL)
	{
		List<JournalEntryObject> rList = new List<JournalEntryObject>();
		foreach (JournalEntryObject JEO in AL) {
			if (Convert.ToString(JEO.DiagnosisStatusClassId) == CONST_DIAG_STATUS_STARTET | Convert.ToString(JEO.DiagnosisStatusClassId) == CONST_DIAG_STATUS_STOPPED) {
				if ((JEO.DiagnosisLocation.HasValue && JEO.DiagnosisLocation.Value >= CONST_DIAG_LOCATION_PATIENT)) {
					continue;
				}
				if (UpperJawTooth(JEO.DiagnosisLocation.Value)) {
					rList.Add(JEO);
				}
			}
		}
		return rList.ToArray();
	}

	/// <summary>
	/// Mirror of FilterUpperJaw for card indexes below 16. The patient-level test uses the lifted
	/// &gt;= on the nullable location, which is false when the location is missing.
	/// </summary>
	public static JournalEntryObject[] FilterLowerJaw (JournalEntryObject[] AL)
	{
		List<JournalEntryObject> rList = new List<JournalEntryObject>();
		foreach (JournalEntryObject JEO in AL) {
			if (Convert.ToString(JEO.DiagnosisStatusClassId) == CONST_DIAG_STATUS_STARTET | Convert.ToString(JEO.DiagnosisStatusClassId) == CONST_DIAG_STATUS_STOPPED) {
				// Eksluder sygdomme på patienten
				if ((JEO.DiagnosisLocation >= CONST_DIAG_LOCATION_PATIENT)) {
					continue;
				}
				if (!UpperJawTooth(JEO.DiagnosisLocation.Value)) {
					rList.Add(JEO);
				}
			}
		}
		return rList.ToArray();
	}

	/// <summary>
	/// Keeps status-filtered entries located at 313 or higher, the ones both jaw filters skip; a
	/// missing location fails the lifted comparison and is not kept. Extended tooth ids from 1000
	/// up also pass the 313 test and end up here.
	/// </summary>
	public static JournalEntryObject[] FilterNoJaw (JournalEntryObject[] AL)
	{
		List<JournalEntryObject> rList = new List<JournalEntryObject>();
		foreach (JournalEntryObject JEO in AL) {
			if (Convert.ToString(JEO.DiagnosisStatusClassId) == CONST_DIAG_STATUS_STARTET | Convert.ToString(JEO.DiagnosisStatusClassId) == CONST_DIAG_STATUS_STOPPED) {
				if ((JEO.DiagnosisLocation >= CONST_DIAG_LOCATION_PATIENT)) {
					rList.Add(JEO);
				}
			}
		}
		return rList.ToArray();
	}

	/// <summary>
	/// For each of the 52 tooth names, checks whether any entry on that tooth, compared by
	/// whole-tooth id so every id of the block counts, carries an extraction intervention. If so,
	/// the other entries on that tooth are removed, except those whose intervention is an
	/// extraction and those with DK007Q. A copy is filtered, so the input array is untouched.
	/// </summary>
	public static JournalEntryObject[] FilterInvalidStuff (JournalEntryObject[] entries)
	{
		List<JournalEntryObject> theList = new List<JournalEntryObject>();
		theList.AddRange(entries);

		JournalEntryObject se = null;
		int i = 0;
		int j = 0;
		Array strArr = ToothNames();
		for (i = 0; i <= strArr.GetUpperBound(0); i++) {
			bool blnRemove = false;
			string stmpToothName = ToothNames()[i];

			foreach (JournalEntryObject se_loopVariable in theList) {
				se = se_loopVariable;
				if (LastWholeTooth(Convert.ToInt32(se.DiagnosisLocation)) == CalcAnatomiIdFromToothName(
				stmpToothName)) {
					if (CONST_INTER_EXTRACTION.IndexOf(se.InterventionClassId + ",") != -1) {
						if (Convert.ToString(se.InterventionClassId) != "") {
							blnRemove = true;
							// One extraction is enough to mark the tooth, so the scan stops here.
							break;
						}
					}
				}
			}

			if (blnRemove) {
				// Walks backwards so RemoveAt does not shift entries that are still to be visited.
				for (j = theList.Count - 1; j >= 0; j += -1) {
					se = theList[j];
					if (LastWholeTooth(Convert.ToInt32(se.DiagnosisLocation)) == CalcAnatomiIdFromToothName(stmpToothName)) {
						if (Convert.ToString(se.InterventionClassId) == "" | CONST_INTER_EXTRACTION.IndexOf(se.InterventionClassId + ",") == -1) {
							if (!(Convert.ToString(se.DiagnosisClassId) == CONST_TOOTH_APPEARING_DIAGNOSIS)) {
								theList.RemoveAt(j);
							}
						}
					}
				}
			}
		}

		return theList.ToArray();
	}

	/// <summary>
	/// For each of the 20 permanent/milk name pairs, removes every entry on the milk tooth once any
	/// entry on the paired permanent tooth carries DK007Q: a DK007Q entry at 289 ("5+") removes all
	/// entries whose whole tooth is 115 ("05+"). A copy is filtered, and the two name lists must
	/// keep the same length and order.
	/// </summary>
	public static JournalEntryObject[] FilterMilkStuff (JournalEntryObject[] entries)
	{
		List<JournalEntryObject> theList = new List<JournalEntryObject>();
		theList.AddRange(entries);

		JournalEntryObject se = null;
		int i = 0;
		int j = 0;
		Array strArr = PermanentToothNamesWithMilkBrothers();
		for (i = 0; i <= strArr.GetUpperBound(0); i++) {
			string stmpToothName = PermanentToothNamesWithMilkBrothers()[i];
			string stmpMilkToothName = MilkToothNamesWithPermanentBrothers()[i];

			bool blnPermanentIsPresent = false;
			foreach (JournalEntryObject se_loopVariable in theList) {
				se = se_loopVariable;
				if (LastWholeTooth(Convert.ToInt32(se.DiagnosisLocation)) == CalcAnatomiIdFromToothName(stmpToothName)) {
					if (Convert.ToString(se.DiagnosisClassId) == CONST_TOOTH_APPEARING_DIAGNOSIS) {
						blnPermanentIsPresent = true;
						break;
					}
				}
			}

			if (blnPermanentIsPresent) {
				// Backwards for the same reason as in FilterInvalidStuff: RemoveAt shifts the
				// later items.
				for (j = theList.Count - 1; j >= 0; j += -1) {
					se = theList[j];
					if (LastWholeTooth(Convert.ToInt32(se.DiagnosisLocation)) == CalcAnatomiIdFromToothName(stmpMilkToothName)) {
						theList.RemoveAt(j);
					}
				}
			}
		}

		return theList.ToArray();
	}


	/// <summary>
	/// Writes row 0 of the column of each entry whose diagnosis is DK007Q or DK007R: " " for
	/// DK007R, "0" for a milk location and "1" for a permanent one. Only a null cell is written, so
	/// the first matching entry per column wins. Upper and lower teeth share columns, so entries of
	/// both jaws in one list write the same cells; FilterUpperJaw and FilterLowerJaw give one-jaw
	/// lists.
	/// </summary>
	public static void FillGridTandStatus (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (Convert.ToString(JEO.DiagnosisClassId) == CONST_TOOTH_APPEARING_DIAGNOSIS |
			Convert.ToString(JEO.DiagnosisClassId) == CONST_TOOTH_FALLOUT) {
				if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), 0] == null) {
					if (Convert.ToString(JEO.DiagnosisClassId) == CONST_TOOTH_FALLOUT) {
						ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), 0] = " ";
					} else if (!(PermanentTooth(Convert.ToInt32(JEO.DiagnosisLocation)))) {
						ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), 0] = "0";
					} else {
						ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), 0] = "1";
					}
				}
			}
		}
	}

	/// <summary>
	/// Like every FillGridScorCode method, writes its digit only into a null cell at [column, row]
	/// of the entry's location, so whichever method reaches a cell first keeps it and the calling
	/// order sets precedence. This one writes "0" for the initial caries codes.
	/// </summary>
	public static void FillGridScorCode0 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (CONST_DIAG_INITIAL_CARIES.IndexOf(JEO.DiagnosisClassId + ",") != -1) {
				if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] == null) {
					ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] = "0";
				}
			}
		}
	}


	/// <summary>
	/// Writes "1" for caries-group codes (DK02 prefix) found in none of the initial, chronic or
	/// secondary lists, e.g. DK021 but not DK025H.
	/// </summary>
	public static void FillGridScorCode1 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (JEO.DiagnosisClassId.StartsWith(CONST_DIAG_CARIES_GROUP)) {
				if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] == null) {
					if (CONST_DIAG_INITIAL_CARIES.IndexOf(JEO.DiagnosisClassId + ",") == -1) {
						if (CONST_DIAG_CHRONIC_CARIES.IndexOf(JEO.DiagnosisClassId + ",") == -1) {
							if (CONST_DIAG_SECONDARY_CARIES.IndexOf(JEO.DiagnosisClassId + ",") == -1) {
								ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] = "1";
							}
						}
					}
				}
			}
		}
	}

	/// <summary>
	/// Writes "2" for the secondary caries code only.
	/// </summary>
	public static void FillGridScorCode2 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (CONST_DIAG_SECONDARY_CARIES.IndexOf(JEO.DiagnosisClassId + ",") != -1) {
				if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] == null) {
					ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] = "2";
				}
			}
		}
	}

	/// <summary>
	/// Writes "3" for every code with the DT148 prefix.
	/// </summary>
	public static void FillGridScorCode3 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (JEO.DiagnosisClassId.StartsWith(CONST_DIAG_TRAUME_GROUP)) {
				if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] == null) {
					ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] = "3";
				}
			}
		}
	}

	/// <summary>
	/// Writes "4" for caries diagnoses (DK02 prefix or ZDW30A) with a filling intervention (BEOA
	/// prefix). The column comes from the diagnosis location but the row from the intervention
	/// location, so the row follows where the intervention was recorded.
	/// </summary>
	public static void FillGridScorCode4 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (JEO.DiagnosisClassId.StartsWith(CONST_DIAG_CARIES_GROUP) | Convert.ToString(JEO.DiagnosisClassId) == CONST_DIAG_CARIES_CAUSA) {
				if ((JEO.InterventionClassId != null) && Convert.ToString(JEO.InterventionClassId) != "") {
					if (JEO.InterventionClassId.StartsWith(CONST_INTER_FILLING_GROUP)) {
						if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.InterventionLocation))] == null) {
							ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.InterventionLocation))] = "4";
						}
					}
				}
			}
		}
	}

	/// <summary>
	/// Writes "5" for caries diagnoses with a root intervention (BEOB prefix) or exactly BEOA8. The
	/// cell is not taken from the location's own offset: the intervention location is reduced to
	/// its whole tooth and moved to a fixed offset, so the mark lands in row 5 on front teeth and
	/// row 1 on other teeth.
	/// </summary>
	public static void FillGridScorCode5 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (JEO.DiagnosisClassId.StartsWith(CONST_DIAG_CARIES_GROUP) | Convert.ToString(JEO.DiagnosisClassId) == CONST_DIAG_CARIES_CAUSA) {

				// hent lastwholetooth for at se om man skal flytte localization til et sideben
				int tmp = Convert.ToInt32(JEO.InterventionLocation);
				tmp = LastWholeTooth(tmp);
				// Trace: an intervention at 279 (block 277, "3+") becomes 277 + 5 = 282, offset 5,
				// row 5; one at 285 (block 283, "4+") becomes 283 + 1 = 284, offset 1, not front,
				// row 1.
				if (IsAnatomyIdFrontTooth(tmp)) {
					tmp += 5;
				} else {
					tmp += 1;
				}
				if (ScorTexts[AnatomyIdToGridColumn(tmp), AnatomyIdToGridRow(tmp)] == null) {
					if ((JEO.InterventionClassId != null) && Convert.ToString(JEO.InterventionClassId) != "") {
						if (JEO.InterventionClassId.StartsWith(CONST_INTER_ROOT_GROUP) | Convert.ToString(JEO.InterventionClassId) == "BEOA8") {
							ScorTexts[AnatomyIdToGridColumn(tmp), AnatomyIdToGridRow(tmp)] = "5";
						}
					}
				}
			}
		}
	}

	/// <summary>
	/// Writes "6" for caries diagnoses whose intervention is one of the extraction codes.
	/// </summary>
	public static void FillGridScorCode6 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (JEO.DiagnosisClassId.StartsWith(CONST_DIAG_CARIES_GROUP) | Convert.ToString(JEO.DiagnosisClassId) == CONST_DIAG_CARIES_CAUSA) {
				if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] == null) {
					if ((JEO.InterventionClassId != null) && Convert.ToString(JEO.InterventionClassId) != "") {
						if (CONST_INTER_EXTRACTION.IndexOf(JEO.InterventionClassId + ",") != -1) {
							ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] = "6";
						}
					}
				}
			}
		}
	}

	/// <summary>
	/// Writes "7" for entries whose diagnosis is not caries (neither DK02 prefix nor ZDW30A) and
	/// whose intervention is in the loss-of-tooth or extraction list, so extractions split into "6"
	/// and "7" by their diagnosis.
	/// </summary>
	public static void FillGridScorCode7 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (!(JEO.DiagnosisClassId.StartsWith(CONST_DIAG_CARIES_GROUP) | Convert.ToString(JEO.DiagnosisClassId) == CONST_DIAG_CARIES_CAUSA)) {
				if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] == null) {
					if ((JEO.InterventionClassId != null) && Convert.ToString(JEO.InterventionClassId) != "") {
						if (CONST_INTER_LOSS_OF_TOOTH.IndexOf(JEO.InterventionClassId + ",") != -1 | CONST_INTER_EXTRACTION.IndexOf(JEO.InterventionClassId + ",") != -1) {
							ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] = "7";
						}
					}
				}
			}
		}
	}

	/// <summary>
	/// Writes "8" for a fissure intervention (BEOC0 or BEOC1), whatever the diagnosis.
	/// </summary>
	public static void FillGridScorCode8 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] == null) {
				if ((JEO.InterventionClassId != null) && Convert.ToString(JEO.InterventionClassId) != "") {
					if (CONST_INTER_FISSURE.IndexOf(JEO.InterventionClassId + ",") != -1) {
						ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] = "8";
					}
				}
			}
		}
	}

	/// <summary>
	/// Writes "9" for the chronic caries codes DK025A and DK023.
	/// </summary>
	public static void FillGridScorCode9 (ref string[,] ScorTexts, IEnumerable<JournalEntryObject> AL)
	{
		foreach (JournalEntryObject JEO in AL) {
			if (CONST_DIAG_CHRONIC_CARIES.IndexOf(JEO.DiagnosisClassId + ",") != -1) {
				if (ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] == null) {
					ScorTexts[AnatomyIdToGridColumn(Convert.ToInt32(JEO.DiagnosisLocation)), AnatomyIdToGridRow(Convert.ToInt32(JEO.DiagnosisLocation))] = "9";
				}
			}
		}
	}



	/// <summary>
	/// Appends eight column headers with Danish captions in a fixed order; list items must supply
	/// their subitems in that same order, since WinForms maps subitems to columns by position.
	/// Existing columns are kept, so a second call doubles the headers.
	/// </summary>
	public static void SetupCleverListViewColumnsForGeneralViewMode (ListView LV)
	{
		ColumnHeader CH = default(ColumnHeader);
		CH = new ColumnHeader();
		CH.Text = "Dato";
		LV.Columns.Add(CH);

		CH = new ColumnHeader();
		CH.Text = "Ini";
		LV.Columns.Add(CH);

		CH = new ColumnHeader();
		CH.Text = "Sted";
		LV.Columns.Add(CH);

		CH = new ColumnHeader();
		CH.Text = "Diagnose";
		LV.Columns.Add(CH);

		CH = new ColumnHeader();
		CH.Text = "Behandling";
		LV.Columns.Add(CH);

		CH = new ColumnHeader();
		CH.Text = "Note";
		LV.Columns.Add(CH);

		CH = new ColumnHeader();
		CH.Text = "Status";
		LV.Columns.Add(CH);

		CH = new ColumnHeader();
		CH.Text = "Mat.";
		LV.Columns.Add(CH);
	}

	/// <summary>
	/// Returns the text line that follows the last line containing "=======", searching from the
	/// end. Example: "a\r\n=======\r\nlast" splits on '\r' into "a", "\n=======", "\nlast"; walking
	/// back, tmpStr holds "\nlast" when the separator is met, and Substring(1) drops the leading
	/// '\n', giving "last". No separator gives "?", as does a note ending on the separator, where
	/// tmpStr is still null and the exception is caught. An empty note gives "".
	/// </summary>
	public static string LastLineOfNote (JournalEntryObject JEO)
	{
		if (Convert.ToString(JEO.Note).Length > 0) {
			try {
				string AString = Convert.ToString(JEO.Note);
				string[] ArrLines = AString.Split(new Char[] {'\r'});
				int i = 0;
				string tmpStr = null;
				string nextStr = null;
				for (i = ArrLines.GetUpperBound(0); i >= 0; i += -1) {
					nextStr = ArrLines[i];
					if (!(nextStr.IndexOf("=======") == -1)) {
						return tmpStr.Substring(1);
					}
					tmpStr = nextStr;
				}
				return "?";
			} catch (Exception) {
				return "?";
			}
		} else {
			return "";
		}
	}

	/// <summary>
	/// Sorts the given array in place with CollateSorter, so the caller's order changes, then
	/// merges runs of entries that compare equal into one JournalEntryObjectCollated and leaves the
	/// others as they are. Example: sorted [A, A2, B] with A equal to A2 gives [collated(A, A2),
	/// B]. An empty array gives an empty result.
	/// </summary>
	public static JournalEntryObject[] CollateEntries (JournalEntryObject[] AL)
	{
		CollateSorter jeoS = new CollateSorter();
		Array.Sort(AL, jeoS);
		List<JournalEntryObject> Collated = new List<JournalEntryObject>();
		// Sentinel standing before the first entry; its empty DiagnosisClassId keeps it out of the
		// result, and a real single entry with an empty DiagnosisClassId is left out the same way.
		JournalEntryObject PreviousJEO = new JournalEntryObject();
		PreviousJEO.DiagnosisClassId = "";
		JournalEntryObjectCollated JEOC = null;
		int i = 0;
		for (i = 0; i <= AL.Length - 1; i++) {
			// PreviousJEO is not advanced inside a run, so each later entry is compared with the
			// run's first entry, which is also the first one put into the collated list.
			if (jeoS.Compare(PreviousJEO, AL[i]) == 0) {
				if (JEOC == null) {
					JEOC = new JournalEntryObjectCollated();
					JEOC.List.Add(PreviousJEO);
				}
				JEOC.List.Add(AL[i]);
			} else {
				// A different entry closes the current run: the finished group is added, or the
				// previous single entry when there was no group.
				if (JEOC != null) {
					Collated.Add(JEOC);
					JEOC = null;
				} else {
					if (!(Convert.ToString(PreviousJEO.DiagnosisClassId) == "")) {
						Collated.Add(PreviousJEO);
					}
				}
				PreviousJEO = AL[i];
			}
		}
		// Flushes the last run or single entry, which the loop never closes.
		if (JEOC != null) {
			Collated.Add(JEOC);
			JEOC = null;
		} else {
			if (!(Convert.ToString(PreviousJEO.DiagnosisClassId) == "")) {
				Collated.Add(PreviousJEO);
			}
		}
		return Collated.ToArray();
	}

	/// <summary>
	/// Two-digit FDI tooth number for the whole tooth of the id: quadrant digit 1–4 for permanent
	/// teeth and 5–8 for milk teeth, then the tooth digit, e.g. 266 (block 265, "1+") gives 11 and
	/// 1 ("-05") gives 75. The number is returned boxed in an object; unknown teeth give a boxed
	/// -1.
	/// </summary>
	public static object AnatomyIdToFDI (int AnatomyId)
	{
		int ASimpleTooth = LastWholeTooth(AnatomyId);
		if (ASimpleTooth == CalcAnatomiIdFromToothName("1+")) return 11;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("2+")) return 12;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("3+")) return 13;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("4+")) return 14;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("5+")) return 15;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("6+")) return 16;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("7+")) return 17;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("8+")) return 18;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+1")) return 21;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+2")) return 22;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+3")) return 23;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+4")) return 24;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+5")) return 25;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+6")) return 26;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+7")) return 27;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+8")) return 28;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-1")) return 31;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-2")) return 32;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-3")) return 33;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-4")) return 34;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-5")) return 35;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-6")) return 36;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-7")) return 37;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-8")) return 38;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("1-")) return 41;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("2-")) return 42;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("3-")) return 43;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("4-")) return 44;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("5-")) return 45;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("6-")) return 46;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("7-")) return 47;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("8-")) return 48;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("01+")) return 51;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("02+")) return 52;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("03+")) return 53;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("04+")) return 54;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("05+")) return 55;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+01")) return 61;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+02")) return 62;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+03")) return 63;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+04")) return 64;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("+05")) return 65;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-01")) return 71;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-02")) return 72;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-03")) return 73;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-04")) return 74;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("-05")) return 75;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("01-")) return 81;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("02-")) return 82;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("03-")) return 83;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("04-")) return 84;
		else if (ASimpleTooth == CalcAnatomiIdFromToothName("05-")) return 85;
		else return -1;
	}

	/// <summary>
	/// Get the list of ortostatus formatted for displaying in a combobox.
	/// </summary>
	/// <param name="includeBlank">True to an empty string to the list</param>
	public static JournalSymbolObject[] GetOrtoStatusList (General.KeywordManager keywordManager, JournalEntryManager journalEntryManager, bool includeBlank)
	{
		// Fetches the symbols of type TMTAA25 and narrows them to the TMTDFBA subsection;
		// includeBlank only reaches GetSymbolSubSection. Symbols with an empty Term come first, in
		// the order received; every other symbol is kept only if an ortoStatus keyword item's Text
		// contains its ClassId and IsPositive accepts that item, and these follow, sorted by the
		// item's SortNo.
		JournalSymbolObject[] rawOrtoStatuses = journalEntryManager.GetSymbolList("TMTAA25");
		JournalSymbolObject[] filteredOrtoStatuses = journalEntryManager.GetSymbolSubSection(rawOrtoStatuses, "TMTDFBA", includeBlank);

		List<JournalSymbolObject> filteredOrtoStatusList = new List<JournalSymbolObject>();

		// Filter out white listed options
		Dictionary<JournalSymbolObject, int> filteredOrtoStatusWhiteList = new Dictionary<JournalSymbolObject, int>();

		// Null when the ortoStatus keyword does not exist; the null-conditional lookup below then
		// finds no item, and only empty-Term symbols are returned.
		List<General.KeywordItem> ortoStatusKeywords = keywordManager.GetKeyword("ortoStatus")?.Items;

		foreach (JournalSymbolObject ortoStatus in filteredOrtoStatuses) {
			// Add the symbol directly if there is no description
			if (ortoStatus.Term == "") {
				filteredOrtoStatusList.Add(ortoStatus);
				continue;
			}
			

			// Contains is a substring test, and FirstOrDefault takes the first item whose Text
			// includes the ClassId.
			General.KeywordItem item = ortoStatusKeywords?.FirstOrDefault(x => x.Text.Contains(ortoStatus.ClassId));
			bool isWhiteListed = item != null && keywordManager.IsPositive("ortoStatus", item.Text);
			// checks whether the current ortostatus is found in the keyword and set positive

			if (!isWhiteListed) {
				continue; // not white listed, go on with the next
			}

			// The SortNo of the matched keyword item is stored as the value the ordering below
			// sorts on.
			filteredOrtoStatusWhiteList.Add(ortoStatus, item.SortNo);
		}

		// sort by sort no
		filteredOrtoStatusWhiteList = filteredOrtoStatusWhiteList.OrderBy(x => x.Value).ToDictionary(x => x.Key, x => x.Value);
		// The white-listed symbols follow the empty-Term ones, so those stay at the top of the
		// list.
		filteredOrtoStatusList.AddRange(filteredOrtoStatusWhiteList.Keys); // add the white listed ones in sort no order
		return filteredOrtoStatusList.ToArray();
	}

	/// <summary>
	/// Resolves the term matching the class id. If the ortostatus is not a standard code and non-standard statuses are not shown, the text "Invalid" and the class id is rendered.
	/// </summary>
	public static string ResolveOrtoStatusText (General.KeywordManager kwm, JournalEntryManager jedm, string ortoStatus)
	{
		// Null or empty input and a class id that GetSymbol does not find both give an empty
		// string.
		if (!string.IsNullOrEmpty(ortoStatus)) {
			JournalSymbolObject symbol = jedm.GetSymbol(ortoStatus);
			if (symbol != null) {
				if (!symbol.IsStandardSKSCode && !kwm.ShowNonStandardOrtoStatus) {
					return "Invalid (" + symbol.ClassId + ")";
				}

				return symbol.Term;
			}
		}

		return "";
	}

	/// <summary>
	/// Display texts; CONST_ORTOSTATUS_INVALID holds the same word that ResolveOrtoStatusText
	/// writes as a literal.
	/// </summary>
	public const string CONST_ORTOSTATUS_NONE = "<INGEN>";
	public const string CONST_ORTOSTATUS_INVALID = "Invalid";

	/// <summary>
	/// Orders entries by diagnosis class, diagnosis status and diagnosis documentation time, then
	/// puts entries with an intervention before those without, then by intervention class, status
	/// and time, note text and whole tooth of the diagnosis location. Entries compare equal, and
	/// CollateEntries groups them, only when all of these match; since the location is reduced by
	/// LastWholeTooth, entries on different ids of one tooth can still be equal.
	/// </summary>
	class CollateSorter : IComparer<JournalEntryObject> {
		public int Compare (JournalEntryObject x, JournalEntryObject y)
		{
			JournalEntryObject AJEO = x;
			JournalEntryObject BJEO = y;
			int RetVal = 0;

			// string.Compare uses the current culture, so the order can differ between cultures;
			// null sorts before any string.
			RetVal = string.Compare(Convert.ToString(AJEO.DiagnosisClassId), Convert.ToString(BJEO.DiagnosisClassId));
			if (RetVal != 0) {
				return RetVal;
			}
			RetVal = string.Compare(Convert.ToString(AJEO.DiagnosisStatusClassId), Convert.ToString(BJEO.DiagnosisStatusClassId));
			if (RetVal != 0) {
				return RetVal;
			}
			RetVal = DateTime.Compare(Convert.ToDateTime(AJEO.DiagnosisStatusDocumented), Convert.ToDateTime(BJEO.DiagnosisStatusDocumented));
			if (RetVal != 0) {
				return RetVal;
			}
			// A null intervention on x returns 1, so entries without an intervention sort after
			// those with one; when both are null the else branch goes on to compare the remaining
			// fields.
			if (AJEO.InterventionClassId == null & BJEO.InterventionClassId != null) {
				return 1;
			} else if (AJEO.InterventionClassId != null & BJEO.InterventionClassId == null) {
				return -1;
			} else {
				RetVal = string.Compare(Convert.ToString(AJEO.InterventionClassId), Convert.ToString(BJEO.InterventionClassId));
				if (RetVal != 0) {
					return RetVal;
				}
				RetVal = string.Compare(Convert.ToString(AJEO.InterventionStatusClassId), Convert.ToString(BJEO.InterventionStatusClassId));
				if (RetVal != 0) {
					return RetVal;
				}
				RetVal = DateTime.Compare(Convert.ToDateTime(AJEO.InterventionStatusDocumented), Convert.ToDateTime(BJEO.InterventionStatusDocumented));
				if (RetVal != 0) {
					return RetVal;
				}
				RetVal = string.Compare(AJEO.Note, BJEO.Note);
				if (RetVal != 0) {
					return RetVal;
				}
				// Last key: the whole-tooth id, so 283 and 285 compare equal here.
				return LastWholeTooth(Convert.ToInt32(AJEO.DiagnosisLocation)).CompareTo(LastWholeTooth(Convert.ToInt32(BJEO.DiagnosisLocation)));
			}
		}
	} // End Class CollateSorter
}

} // End Namespace PrireRel.Journal
