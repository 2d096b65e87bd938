/*
 * Holds one orthodontic visitation form in memory and converts it to and from a flat list of
 * journal intervention results, each keyed by a fixed element code. prepareForSave walks the
 * properties in a fixed order. It adds one result per plain value, and for each
 * OrtoVisitationKlassEventSpace a choice result plus an optional note result. It may run only once
 * per object unless DataPreparedForSave is set back to false. setFromResult goes the other way: it
 * sorts the sub-results of JournalInterventionResult and matches each result type against the same
 * codes to fill the properties. The static Range properties supply choice lists cut from one
 * symbol list, fetched once per type and shared by every instance.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using PrireRel.Framework;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Journal.BM.OrtoVisitation
{
	/// <summary>
	/// Each form field has a private ELEM_ code that serves as the result type on both save and
	/// load, so changing a code means results already stored under the old code no longer load into
	/// that field.
	/// </summary>
	public class OrtoVisitationSchemaDataObject : Model.ResultItem
	{

		#region Element Constants

		/// <summary>
		/// prepareForSave writes under these codes, and setFromResult compares ResultType against
		/// them with ordinary string equality in separate ifs. Each code must therefore be unique,
		/// or one stored result would fill two fields.
		/// </summary>
		private const string ELEM_DENTITION_DISTAL = "TMTDFA005";
		private const string ELEM_DENTITION_MESSIAL = "TMTDFA006";
		private const string ELEM_DENTITION_ABNORMALITIES = "TMTDFA007";
		private const string ELEM_APLASI = "TMTDFA080";
		private const string ELEM_AGENESI = "TMTDFA039";
		private const string ELEM_ECTOPI = "TMTDFA040";
		private const string ELEM_INVERTED = "TMTDFA011";
		private const string ELEM_OKKL_SAG_6_RIGHT = "TMTDFA042";
		private const string ELEM_OKKL_SAG_3_RIGHT = "TMTDFA043";
		private const string ELEM_OKKL_VERT_RIGHT = "TMTDFA052";
		private const string ELEM_CROSSBITE_RIGHT = "TMTDFA018";
		private const string ELEM_CROSSBITE_RIGHT_NOTE = "TMTDFA069";
		private const string ELEM_SCISSORBITE_RIGHT = "TMTDFA020";
		private const string ELEM_SCISSORBITE_RIGHT_NOTE = "TMTDFA071";
		private const string ELEM_HORIZONTAL_OVERBITE_1PLUS = "TMTDFA016";
		private const string ELEM_HORIZONTAL_OVERBITE_PLUS1 = "TMTDFA073";
		private const string ELEM_VERTICAL_OVERBITE_1PLUS = "TMTDFA017";
		private const string ELEM_VERTICAL_OVERBITE_PLUS1 = "TMTDFA074";
		private const string ELEM_CENTERLINE_UPPERJAW_RIGHT = "TMTDFA048";
		private const string ELEM_CENTERLINE_UPPERJAW_LEFT = "TMTDFA049";
		private const string ELEM_CENTERLINE_LOWERJAW_RIGHT = "TMTDFA050";
		private const string ELEM_CENTERLINE_LOWERJAW_LEFT = "TMTDFA051";
		private const string ELEM_OKKL_SAG_3_LEFT = "TMTDFA045";
		private const string ELEM_OKKL_SAG_6_LEFT = "TMTDFA044";
		private const string ELEM_OKKL_VERT_LEFT = "TMTDFA053";
		private const string ELEM_CROSSBITE_LEFT = "TMTDFA019";
		private const string ELEM_CROSSBITE_LEFT_NOTE = "TMTDFA070";
		private const string ELEM_SCISSORBITE_LEFT = "TMTDFA021";
		private const string ELEM_SCISSORBITE_LEFT_NOTE = "TMTDFA072";
		private const string ELEM_OKKL_NOTE = "TMTDFA081";
		private const string ELEM_DIASTEMA = "TMTDFA056";
		private const string ELEM_SPACING_RIGHT_UPPERJAW = "TMTDFA022";
		private const string ELEM_SPACING_INCISIVES_UPPERJAW = "TMTDFA023";
		private const string ELEM_SPACING_LEFT_UPPERJAW = "TMTDFA024";
		private const string ELEM_SPACING_RIGHT_LOWERJAW = "TMTDFA025";
		private const string ELEM_SPACING_INCISIVES_LOWERJAW = "TMTDFA026";
		private const string ELEM_SPACING_LEFT_LOWERJAW = "TMTDFA027";
		private const string ELEM_SPACING_NOTE = "TMTDFA075";
		private const string ELEM_PROFILE = "TMTDFA061";
		private const string ELEM_VERTICAL_INSICIV_RELATION = "TMTDFA066";
		private const string ELEM_TMJ = "TMTDFA062";
		private const string ELEM_LIP = "TMTDFA060";
		private const string ELEM_LEADING = "TMTDFA064";
		private const string ELEM_TONGUE_FUNCTION = "TMTDFA082";
		private const string ELEM_HABITS_SINKING = "TMTDFA076";
		private const string ELEM_MOUTH_HYGIENE = "TMTDFA031";
		private const string ELEM_TRAUMA = "TMTDFA079";
		private const string ELEM_EROSIONS = "TMTDFA068";
		private const string ELEM_ORTO_STATUS = "TMTDFA002";
		private const string ELEM_NEW_VISITATION = "TMTDFA077";
		private const string ELEM_RISK_EVALUATION = "TMTDFA041";
		private const string ELEM_RISK_EVALUATION_OTHER = "TMTDFA078";
		private const string ELEM_RISK_EVALUATION_NOTE = "TMTDFA003";

		#endregion Element Constants

		#region Outcome Constants (intervention)

		/// <summary>
		/// The seven-character outcome prefixes pick sub-sections of the cached symbol list for the
		/// Range properties. The longer OUTCOME_*_NOTE and RESULT_*_NOTE codes are passed into
		/// OrtoVisitationKlassEventSpace when a note is loaded, and the RESULT code becomes the
		/// result type that note is saved under again.
		/// </summary>
		private const string OUTCOME_AGENESI = "TMTDFBB";
		public const string OUTCOME_AGENESI_NOTE = "TMTDFBB003";
		public const string RESULT_AGENESI_NOTE = "TMTDFA008";

		private const string OUTCOME_ECTOPI = "TMTDFBC";
		public const string OUTCOME_ECTOPI_NOTE = "TMTDFBC006";
		public const string RESULT_ECTOPI_NOTE = "TMTDFA010";

		/// <summary>
		/// One outcome prefix and one note outcome serve all four sagittal fields. Each side and
		/// tooth position still has its own RESULT note code, which keeps the four notes apart when
		/// they are read back.
		/// </summary>
		private const string OUTCOME_OKKL_SAG = "TMTDFBE";
		public const string OUTCOME_OKKL_SAG_NOTE = "TMTDFBE008";
		public const string RESULT_SAG6_RIGHT_NOTE = "TMTDFA012";
		public const string RESULT_SAG3_RIGHT_NOTE = "TMTDFA013";
		public const string RESULT_SAG6_LEFT_NOTE = "TMTDFA014";
		public const string RESULT_SAG3_LEFT_NOTE = "TMTDFA015";

		/// <summary>
		/// Both vertical fields share the note outcome but keep separate RESULT note codes for
		/// right and left.
		/// </summary>
		private const string OUTCOME_OKKL_VERT = "TMTDFBF";
		public const string OUTCOME_OKKL_VERT_NOTE = "TMTDFBF003";
		public const string RESULT_OKKL_VERT_RIGHT_NOTE = "TMTDFA054";
		public const string RESULT_OKKL_VERT_LEFT_NOTE = "TMTDFA055";

		private const string OUTCOME_LIP = "TMTDFBG";
		public const string OUTCOME_LIP_NOTE = "TMTDFBG005";
		public const string RESULT_LIP_NOTE = "TMTDFA033";

		private const string OUTCOME_VERTICALINCISIV = "TMTDFBK";
		public const string OUTCOME_VERTICALINCISIV_NOTE = "TMTDFBK005";
		public const string RESULT_VERTICALINCISIV_NOTE = "TMTDFA067";

		private const string OUTCOME_LEADING = "TMTDFBJ";
		public const string OUTCOME_LEADING_NOTE = "TMTDFBJ002";
		public const string RESULT_LEADING_NOTE = "TMTDFA035";

		private const string OUTCOME_TONGUE_FUNCTION = "TMTDFBM";
		public const string OUTCOME_TONGUE_FUNCTION_NOTE = "TMTDFBM003";
		public const string RESULT_TONGUE_FUNCTION_NOTE = "TMTDFA083";

		private const string OUTCOME_TMJ = "TMTDFBI";
		public const string OUTCOME_TMJ_NOTE = "TMTDFBI008";
		public const string RESULT_TMJ_NOTE = "TMTDFA059";

		/// <summary>
		/// Profile and risk evaluation have no note codes. Profile is stored as a single choice,
		/// and risk evaluation as one result per selected symbol.
		/// </summary>
		private const string OUTCOME_PROFILE = "TMTDFBH";

		private const string OUTCOME_RISK_EVALUATION = "TMTDFBD";

		#endregion Outcome Constants (intervention)

		#region Private Fields

		/// <summary>
		/// Set by prepareForSave only after it has added every value.
		/// ClearJournalVisitationSchemaDataObject leaves it unchanged.
		/// </summary>
		private bool dataPreparedForSave;
		/// <summary>
		/// prepareForSave, setFromResult and the clear method never read or write this value.
		/// </summary>
		private DateTime dateOfVisitation;
		private string dentitionDistal;
		private string dentitionMessial;
		private string dentitionAbnormalities;
		private string aplasi;
		/// <summary>
		/// For every OrtoVisitationKlassEventSpace field, null means no choice was made.
		/// prepareForSave skips a null space entirely, writing neither choice nor note.
		/// </summary>
		private OrtoVisitationKlassEventSpace agenesi;
		private OrtoVisitationKlassEventSpace ectopi;
		private string inverted;
		private OrtoVisitationKlassEventSpace okklSag6Right;
		private OrtoVisitationKlassEventSpace okklSag3Right;
		private OrtoVisitationKlassEventSpace okklVertRight;
		/// <summary>
		/// The flags have no unset state, so prepareForSave always writes them, including false.
		/// </summary>
		private bool crossbiteRight;
		private string crossbiteRightNote;
		private bool scissorbiteRight;
		private string scissorbiteRightNote;
		/// <summary>
		/// Null means no measurement. Only present values are written, and on load blank stored
		/// text becomes null again.
		/// </summary>
		private double? horizontalOverbite1Plus;
		private double? horizontalOverbitePlus1;
		private double? verticalOverbite1Plus;
		private double? verticalOverbitePlus1;
		/// <summary>
		/// The centerline values are always written, and an untouched field is saved as "0". On
		/// load they go through int.Parse, which throws FormatException for text that is not an
		/// integer, such as an empty string.
		/// </summary>
		private int centerlineUpperjawRight;
		private int centerlineUpperjawLeft;
		private int centerlineLowerjawRight;
		private int centerlineLowerjawLeft;
		private OrtoVisitationKlassEventSpace okklSag3Left;
		private OrtoVisitationKlassEventSpace okklSag6Left;
		private OrtoVisitationKlassEventSpace okklVertLeft;
		private bool crossbiteLeft;
		private string crossbiteLeftNote;
		private bool scissorbiteLeft;
		private string scissorbiteLeftNote;
		private string okklNotes;
		private string diastema;
		private string spacingRightUpperjaw;
		private string spacingIncisivesUpperjaw;
		private string spacingLeftUpperjaw;
		private string spacingRightLowerjaw;
		private string spacingIncisivesLowerjaw;
		private string spacingLeftLowerjaw;
		private string spacingNotes;
		private string profile;
		private OrtoVisitationKlassEventSpace verticalInsicivRelation;
		private OrtoVisitationKlassEventSpace tmj;
		private OrtoVisitationKlassEventSpace lip;
		private OrtoVisitationKlassEventSpace leading;
		private OrtoVisitationKlassEventSpace tongueFunction;
		private string habitsSinking;
		private string mouthHygiene;
		private string trauma;
		private string erosions;
		private string ortoStatus;
		private string newVisitation;
		/// <summary>
		/// An untyped list that must hold only JournalSymbolObject items, because the foreach in
		/// prepareForSave casts each element and throws InvalidCastException on anything else. The
		/// constructor and the clear method both start it as an empty list, never null.
		/// </summary>
		private ArrayList riskEvaluation;
		private string riskEvaluationOther;
		private string riskEvaluationNote;

		#endregion Private Fields

		#region Constructor

		/// <summary>
		/// Only the risk list is created here. Every other reference field starts null, which
		/// prepareForSave reads as nothing entered.
		/// </summary>
		public OrtoVisitationSchemaDataObject()
		{
			riskEvaluation = new ArrayList();
		}

		#endregion Constructor

		#region Static Properties

		/// <summary>
		/// Static field initializers run in textual order, so jem must stay declared above
		/// alSKSResultRanges, which uses it. The symbol list is fetched once per type and shared by
		/// all instances. If either call throws, the type fails to initialize and later use of its
		/// static members throws TypeInitializationException.
		/// </summary>
		private static JournalEntryManager jem = DataManagerFactory.JournalEntryDataManager;
		private static JournalSymbolObject[] alSKSResultRanges = jem.GetSymbolList("TMTAA25");
		/// <summary>
		/// Each Range property calls GetSymbolSubSection on the cached list with its own outcome
		/// prefix on every get. The filtered array is not kept, so reading a range twice filters
		/// twice.
		/// </summary>
		public static JournalSymbolObject[] AgenesiRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_AGENESI, false);
			}
		}

		public static JournalSymbolObject[] EctopiRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_ECTOPI, false);
			}
		}

		public static JournalSymbolObject[] OkklSagRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_OKKL_SAG, false);
			}
		}

		public static JournalSymbolObject[] OkklVertRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_OKKL_VERT, false);
			}
		}

		public static JournalSymbolObject[] LipRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_LIP, false);
			}
		}

		public static JournalSymbolObject[] VerticalIncisivRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_VERTICALINCISIV, false);
			}
		}

		public static JournalSymbolObject[] LeadingRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_LEADING, false);
			}
		}

		public static JournalSymbolObject[] TongueFunctionRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_TONGUE_FUNCTION, false);
			}
		}

		public static JournalSymbolObject[] TMJRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_TMJ, false);
			}
		}

		public static JournalSymbolObject[] ProfileRange
		{
			get
			{
				// Profile and OrtoStatus (outside CybeTor) pass true as the last argument, unlike
				// the other ranges.
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_PROFILE, true);
			}
		}

		public static JournalSymbolObject[] OrtoStatusRange
		{
			get
			{
				// The orthodontic status choices come from two different sources depending on the
				// product. Only the non-CybeTor path uses the cached symbol list.
				if (!Product.IsCybeTor)
				{
					return jem.GetSymbolSubSection(alSKSResultRanges, "TMTDFBA", true);
				}
				// The CybeTor path builds the list through JournalHelper on every get, passing
				// manager references fetched from DataManagerFactory at call time rather than the
				// static jem.
				return JournalHelper.GetOrtoStatusList(DataManagerFactory.KeywordDataManager, DataManagerFactory.JournalEntryDataManager, true);
			}
		}

		/// <summary>
		/// Symbols picked from this range are the items expected in RiskEvaluation, and each is
		/// saved by its ClassId.
		/// </summary>
		public static JournalSymbolObject[] RiskEvaluationRange
		{
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_RISK_EVALUATION, false);
			}
		}

		#endregion Static Properties

		#region Public Properties

		public DateTime DateOfVisitation
		{
			get { return dateOfVisitation; }
			set { dateOfVisitation = value; }
		}

		/// <summary>
		/// The public setter lets a caller clear the guard, after which prepareForSave can add all
		/// values again to the same object.
		/// </summary>
		public bool DataPreparedForSave
		{
			get { return dataPreparedForSave; }
			set { dataPreparedForSave = value; }
		}

		public string DentitionDistal
		{
			get { return dentitionDistal; }
			set { dentitionDistal = value; }
		}

		public string DentitionMessial
		{
			get { return dentitionMessial; }
			set { dentitionMessial = value; }
		}

		public string DentitionAbnormalities
		{
			get { return dentitionAbnormalities; }
			set { dentitionAbnormalities = value; }
		}

		public string Aplasi
		{
			get { return aplasi; }
			set { aplasi = value; }
		}

		/// <summary>
		/// setFromResult never changes an event space in place. Each loaded choice or note builds a
		/// new OrtoVisitationKlassEventSpace that copies the other half from the previous one.
		/// </summary>
		public OrtoVisitationKlassEventSpace Agenesi
		{
			get { return agenesi; }
			set { agenesi = value; }
		}

		public OrtoVisitationKlassEventSpace Ectopi
		{
			get { return ectopi; }
			set { ectopi = value; }
		}

		public string Inverted
		{
			get { return inverted; }
			set { inverted = value; }
		}

		public OrtoVisitationKlassEventSpace OkklSag6Right
		{
			get { return okklSag6Right; }
			set { okklSag6Right = value; }
		}

		public OrtoVisitationKlassEventSpace OkklSag3Right
		{
			get { return okklSag3Right; }
			set { okklSag3Right = value; }
		}

		public OrtoVisitationKlassEventSpace OkklVertRight
		{
			get { return okklVertRight; }
			set { okklVertRight = value; }
		}


		public bool CrossbiteRight
		{
			get { return crossbiteRight; }
			set { crossbiteRight = value; }
		}

		public string CrossbiteRightNote
		{
			get { return crossbiteRightNote; }
			set { crossbiteRightNote = value; }
		}

		public bool ScissorbiteRight
		{
			get { return scissorbiteRight; }
			set { scissorbiteRight = value; }
		}

		public string ScissorbiteRightNote
		{
			get { return scissorbiteRightNote; }
			set { scissorbiteRightNote = value; }
		}

		public double? HorizontalOverbite1Plus
		{
			get { return horizontalOverbite1Plus; }
			set { horizontalOverbite1Plus = value; }
		}

		public double? HorizontalOverbitePlus1
		{
			get { return horizontalOverbitePlus1; }
			set { horizontalOverbitePlus1 = value; }
		}

		public double? VerticalOverbite1Plus
		{
			get { return verticalOverbite1Plus; }
			set { verticalOverbite1Plus = value; }
		}

		public double? VerticalOverbitePlus1
		{
			get { return verticalOverbitePlus1; }
			set { verticalOverbitePlus1 = value; }
		}

		public int CenterlineUpperjawRight
		{
			get { return centerlineUpperjawRight; }
			set { centerlineUpperjawRight = value; }
		}

		public int CenterlineUpperjawLeft
		{
			get { return centerlineUpperjawLeft; }
			set { centerlineUpperjawLeft = value; }
		}

		public int CenterlineLowerjawRight
		{
			get { return centerlineLowerjawRight; }
			set { centerlineLowerjawRight = value; }
		}

		public int CenterlineLowerjawLeft
		{
			get { return centerlineLowerjawLeft; }
			set { centerlineLowerjawLeft = value; }
		}

		public OrtoVisitationKlassEventSpace OkklSag3Left
		{
			get { return okklSag3Left; }
			set { okklSag3Left = value; }
		}

		public OrtoVisitationKlassEventSpace OkklSag6Left
		{
			get { return okklSag6Left; }
			set { okklSag6Left = value; }
		}

		public OrtoVisitationKlassEventSpace OkklVertLeft
		{
			get { return okklVertLeft; }
			set { okklVertLeft = value; }
		}


		public bool CrossbiteLeft
		{
			get { return crossbiteLeft; }
			set { crossbiteLeft = value; }
		}

		public string CrossbiteLeftNote
		{
			get { return crossbiteLeftNote; }
			set { crossbiteLeftNote = value; }
		}

		public bool ScissorbiteLeft
		{
			get { return scissorbiteLeft; }
			set { scissorbiteLeft = value; }
		}

		public string ScissorbiteLeftNote
		{
			get { return scissorbiteLeftNote; }
			set { scissorbiteLeftNote = value; }
		}

		public string OkklNotes
		{
			get { return okklNotes; }
			set { okklNotes = value; }
		}

		public string Diastema
		{
			get { return diastema; }
			set { diastema = value; }
		}

		public string SpacingRightUpperjaw
		{
			get { return spacingRightUpperjaw; }
			set { spacingRightUpperjaw = value; }
		}

		public string SpacingIncisivesUpperjaw
		{
			get { return spacingIncisivesUpperjaw; }
			set { spacingIncisivesUpperjaw = value; }
		}

		public string SpacingLeftUpperjaw
		{
			get { return spacingLeftUpperjaw; }
			set { spacingLeftUpperjaw = value; }
		}

		public string SpacingRightLowerjaw
		{
			get { return spacingRightLowerjaw; }
			set { spacingRightLowerjaw = value; }
		}

		public string SpacingIncisivesLowerjaw
		{
			get { return spacingIncisivesLowerjaw; }
			set { spacingIncisivesLowerjaw = value; }
		}

		public string SpacingLeftLowerjaw
		{
			get { return spacingLeftLowerjaw; }
			set { spacingLeftLowerjaw = value; }
		}

		public string SpacingNotes
		{
			get { return spacingNotes; }
			set { spacingNotes = value; }
		}

		public string Profile
		{
			get { return profile; }
			set { profile = value; }
		}

		public OrtoVisitationKlassEventSpace VerticalInsicivRelation
		{
			get { return verticalInsicivRelation; }
			set { verticalInsicivRelation = value; }
		}

		public OrtoVisitationKlassEventSpace TMJ
		{
			get { return tmj; }
			set { tmj = value; }
		}

		public OrtoVisitationKlassEventSpace Lip
		{
			get { return lip; }
			set { lip = value; }
		}

		public OrtoVisitationKlassEventSpace Leading
		{
			get { return leading; }
			set { leading = value; }
		}

		public OrtoVisitationKlassEventSpace TongueFunction
		{
			get { return tongueFunction; }
			set { tongueFunction = value; }
		}

		public string HabitsSinking
		{
			get { return habitsSinking; }
			set { habitsSinking = value; }
		}

		public string MouthHygiene
		{
			get { return mouthHygiene; }
			set { mouthHygiene = value; }
		}

		public string Trauma
		{
			get { return trauma; }
			set { trauma = value; }
		}

		public string Erosions
		{
			get { return erosions; }
			set { erosions = value; }
		}

		public string OrtoStatus
		{
			get { return ortoStatus; }
			set { ortoStatus = value; }
		}

		public string NewVisitation
		{
			get { return newVisitation; }
			set { newVisitation = value; }
		}

		/// <summary>
		/// The setter accepts any list, including null. A null list makes the foreach in
		/// prepareForSave throw NullReferenceException.
		/// </summary>
		public ArrayList RiskEvaluation
		{
			get { return riskEvaluation; }
			set { riskEvaluation = value; }
		}

		public string RiskEvaluationOther
		{
			get { return riskEvaluationOther; }
			set { riskEvaluationOther = value; }
		}

		public string RiskEvaluationNote
		{
			get { return riskEvaluationNote; }
			set { riskEvaluationNote = value; }
		}

		#endregion Public Properties

		#region Public Methods

		/// <summary>
		/// The Ortovisitation schema results may only be written once.
		/// This method transforms the Ortovisitation schema contents to a
		/// collection of journal schema results in preparation for saving
		/// the journal content to the database.
		/// </summary>
		public void prepareForSave()
		{
			// Checked first, so a repeated call throws before adding anything. The flag is set
			// only after the last value, so an exception part-way through leaves it false while
			// the values added before the exception stay added.
			if (dataPreparedForSave)
			{
				throw new NotSupportedException("The Ortovisitation schema results can only be saved one time per schema being filled. Resolution: Create new Ortovisitation schema and save the values to the newly created schema.");
			}

			// The plain text fields are added unconditionally, in this fixed order, whether or not
			// the user filled them in.
			addValue(new StrSimple(ELEM_DENTITION_DISTAL, DentitionDistal).Result);
			addValue(new StrSimple(ELEM_DENTITION_MESSIAL, DentitionMessial).Result);
			addValue(new StrSimple(ELEM_DENTITION_ABNORMALITIES, DentitionAbnormalities).Result);
			addValue(new StrSimple(ELEM_APLASI, Aplasi).Result);

			// For event spaces the choice goes under the fixed ELEM_ code, but the note goes under
			// the note id the object carries. For a space loaded from a stored note, that id is
			// the RESULT_*_NOTE constant, for example RESULT_AGENESI_NOTE for Agenesi. The note is
			// therefore written back under the same code setFromResult reads it from.
			if (Agenesi != null)
			{
				addValue(new KlassSimple(ELEM_AGENESI, Agenesi.SelectedKlassId).Result);
				if (Agenesi.HasNote)
				{
					addValue(new StrSimple(Agenesi.SelectedNoteKlassId, Agenesi.CustomNote).Result);
				}
			}

			if (Ectopi != null)
			{
				addValue(new KlassSimple(ELEM_ECTOPI, Ectopi.SelectedKlassId).Result);
				if (Ectopi.HasNote)
				{
					addValue(new StrSimple(Ectopi.SelectedNoteKlassId, Ectopi.CustomNote).Result);
				}
			}

			addValue(new StrSimple(ELEM_INVERTED, Inverted).Result);

			if (OkklSag6Right != null)
			{
				addValue(new KlassSimple(ELEM_OKKL_SAG_6_RIGHT, OkklSag6Right.SelectedKlassId).Result);
				if (OkklSag6Right.HasNote)
				{
					addValue(new StrSimple(OkklSag6Right.SelectedNoteKlassId, OkklSag6Right.CustomNote).Result);
				}
			}

			if (OkklSag3Right != null)
			{
				addValue(new KlassSimple(ELEM_OKKL_SAG_3_RIGHT, OkklSag3Right.SelectedKlassId).Result);
				if (OkklSag3Right.HasNote)
				{
					addValue(new StrSimple(OkklSag3Right.SelectedNoteKlassId, OkklSag3Right.CustomNote).Result);
				}
			}

			if (OkklVertRight != null)
			{
				addValue(new KlassSimple(ELEM_OKKL_VERT_RIGHT, OkklVertRight.SelectedKlassId).Result);
				if (OkklVertRight.HasNote)
				{
					addValue(new StrSimple(OkklVertRight.SelectedNoteKlassId, OkklVertRight.CustomNote).Result);
				}
			}

			// Each side's flag and note are written as a pair, and the note is written even when
			// its flag is false.
			addValue(new BinarySimple(ELEM_CROSSBITE_RIGHT, CrossbiteRight).Result);
			addValue(new StrSimple(ELEM_CROSSBITE_RIGHT_NOTE, CrossbiteRightNote).Result);
			addValue(new BinarySimple(ELEM_SCISSORBITE_RIGHT, ScissorbiteRight).Result);
			addValue(new StrSimple(ELEM_SCISSORBITE_RIGHT_NOTE, ScissorbiteRightNote).Result);

			// Overbite values are turned into text with double.ToString, which uses the current
			// culture. For example, 2.5 becomes "2,5" under a culture whose decimal separator is a
			// comma, and JournalInterventionResultToNullableDouble parses it back under that same
			// culture. An unset value produces no result at all.
			if (HorizontalOverbite1Plus.HasValue)
			{
				addValue(new StrSimple(ELEM_HORIZONTAL_OVERBITE_1PLUS, HorizontalOverbite1Plus.Value.ToString()).Result);
			}
			if (HorizontalOverbitePlus1.HasValue)
			{
				addValue(new StrSimple(ELEM_HORIZONTAL_OVERBITE_PLUS1, HorizontalOverbitePlus1.Value.ToString()).Result);
			}
			if (VerticalOverbite1Plus.HasValue)
			{
				addValue(new StrSimple(ELEM_VERTICAL_OVERBITE_1PLUS, VerticalOverbite1Plus.Value.ToString()).Result);
			}
			if (VerticalOverbitePlus1.HasValue)
			{
				addValue(new StrSimple(ELEM_VERTICAL_OVERBITE_PLUS1, VerticalOverbitePlus1.Value.ToString()).Result);
			}

			// The integers are stored as text through StrSimple, which is why setFromResult reads
			// them back with int.Parse instead of a numeric result type.
			addValue(new StrSimple(ELEM_CENTERLINE_UPPERJAW_RIGHT, CenterlineUpperjawRight.ToString()).Result);
			addValue(new StrSimple(ELEM_CENTERLINE_UPPERJAW_LEFT, CenterlineUpperjawLeft.ToString()).Result);
			addValue(new StrSimple(ELEM_CENTERLINE_LOWERJAW_RIGHT, CenterlineLowerjawRight.ToString()).Result);
			addValue(new StrSimple(ELEM_CENTERLINE_LOWERJAW_LEFT, CenterlineLowerjawLeft.ToString()).Result);

			if (OkklSag3Left != null)
			{
				addValue(new KlassSimple(ELEM_OKKL_SAG_3_LEFT, OkklSag3Left.SelectedKlassId).Result);
				if (OkklSag3Left.HasNote)
				{
					addValue(new StrSimple(OkklSag3Left.SelectedNoteKlassId, OkklSag3Left.CustomNote).Result);
				}
			}

			if (OkklSag6Left != null)
			{
				addValue(new KlassSimple(ELEM_OKKL_SAG_6_LEFT, OkklSag6Left.SelectedKlassId).Result);
				if (OkklSag6Left.HasNote)
				{
					addValue(new StrSimple(OkklSag6Left.SelectedNoteKlassId, OkklSag6Left.CustomNote).Result);
				}
			}

			if (OkklVertLeft != null)
			{
				addValue(new KlassSimple(ELEM_OKKL_VERT_LEFT, OkklVertLeft.SelectedKlassId).Result);
				if (OkklVertLeft.HasNote)
				{
					addValue(new StrSimple(OkklVertLeft.SelectedNoteKlassId, OkklVertLeft.CustomNote).Result);
				}
			}

			addValue(new BinarySimple(ELEM_CROSSBITE_LEFT, CrossbiteLeft).Result);
			addValue(new StrSimple(ELEM_CROSSBITE_LEFT_NOTE, CrossbiteLeftNote).Result);
			addValue(new BinarySimple(ELEM_SCISSORBITE_LEFT, ScissorbiteLeft).Result);
			addValue(new StrSimple(ELEM_SCISSORBITE_LEFT_NOTE, ScissorbiteLeftNote).Result);
			addValue(new StrSimple(ELEM_OKKL_NOTE, okklNotes).Result);
			addValue(new StrSimple(ELEM_DIASTEMA, Diastema).Result);
			addValue(new StrSimple(ELEM_SPACING_RIGHT_UPPERJAW, SpacingRightUpperjaw).Result);
			addValue(new StrSimple(ELEM_SPACING_INCISIVES_UPPERJAW, SpacingIncisivesUpperjaw).Result);
			addValue(new StrSimple(ELEM_SPACING_LEFT_UPPERJAW, SpacingLeftUpperjaw).Result);
			addValue(new StrSimple(ELEM_SPACING_RIGHT_LOWERJAW, SpacingRightLowerjaw).Result);
			addValue(new StrSimple(ELEM_SPACING_INCISIVES_LOWERJAW, SpacingIncisivesLowerjaw).Result);
			addValue(new StrSimple(ELEM_SPACING_LEFT_LOWERJAW, SpacingLeftLowerjaw).Result);
			addValue(new StrSimple(ELEM_SPACING_NOTE, SpacingNotes).Result);
			// Profile is a string but is saved as a klass id through KlassSimple, while
			// setFromResult reads it back with StrSimple as text.
			addValue(new KlassSimple(ELEM_PROFILE, Profile).Result);

			if (VerticalInsicivRelation != null)
			{
				addValue(new KlassSimple(ELEM_VERTICAL_INSICIV_RELATION, VerticalInsicivRelation.SelectedKlassId).Result);
				if (VerticalInsicivRelation.HasNote)
				{
					addValue(new StrSimple(VerticalInsicivRelation.SelectedNoteKlassId, VerticalInsicivRelation.CustomNote).Result);
				}
			}

			if (TMJ != null)
			{
				addValue(new KlassSimple(ELEM_TMJ, TMJ.SelectedKlassId).Result);
				if (TMJ.HasNote)
				{
					addValue(new StrSimple(TMJ.SelectedNoteKlassId, TMJ.CustomNote).Result);
				}
			}

			if (Lip != null)
			{
				addValue(new KlassSimple(ELEM_LIP, Lip.SelectedKlassId).Result);
				if (Lip.HasNote)
				{
					addValue(new StrSimple(Lip.SelectedNoteKlassId, Lip.CustomNote).Result);
				}
			}

			if (Leading != null)
			{
				addValue(new KlassSimple(ELEM_LEADING, Leading.SelectedKlassId).Result);
				if (Leading.HasNote)
				{
					addValue(new StrSimple(Leading.SelectedNoteKlassId, Leading.CustomNote).Result);
				}
			}

			if (TongueFunction != null)
			{
				addValue(new KlassSimple(ELEM_TONGUE_FUNCTION, TongueFunction.SelectedKlassId).Result);
				if (TongueFunction.HasNote)
				{
					addValue(new StrSimple(TongueFunction.SelectedNoteKlassId, TongueFunction.CustomNote).Result);
				}
			}

			addValue(new StrSimple(ELEM_HABITS_SINKING, HabitsSinking).Result);
			addValue(new StrSimple(ELEM_MOUTH_HYGIENE, MouthHygiene).Result);
			addValue(new StrSimple(ELEM_TRAUMA, Trauma).Result);
			addValue(new StrSimple(ELEM_EROSIONS, Erosions).Result);
			// OrtoStatus follows the same pattern as Profile, whichever source OrtoStatusRange
			// used for its choices.
			addValue(new KlassSimple(ELEM_ORTO_STATUS, OrtoStatus).Result);
			addValue(new StrSimple(ELEM_NEW_VISITATION, NewVisitation).Result);
			// One result is written per list entry, all under the same element code. Two equal
			// entries therefore give two results, and an empty list writes none.
			foreach (JournalSymbolObject selectedCode in RiskEvaluation)
			{
				addValue(new KlassSimple(ELEM_RISK_EVALUATION, selectedCode.ClassId.ToString()).Result);
			}
			addValue(new StrSimple(ELEM_RISK_EVALUATION_OTHER, RiskEvaluationOther).Result);

			addValue(new StrSimple(ELEM_RISK_EVALUATION_NOTE, RiskEvaluationNote).Result);

			dataPreparedForSave = true;
		}

		/// <summary>
		/// Free up memory when editing object is no longer needed.
		/// This method completely clears out the contents of the object.
		/// </summary>
		public void ClearJournalVisitationSchemaDataObject()
		{
			// Resets every form field to its default: references to null, flags to false and
			// centerline values to 0. dateOfVisitation and dataPreparedForSave keep their values,
			// so an object that was already prepared still throws on prepareForSave after clearing
			// until DataPreparedForSave is set to false.
			dentitionDistal = null;
			dentitionMessial = null;
			dentitionAbnormalities = null;
			aplasi = null;
			agenesi = null;
			ectopi = null;
			inverted = null;
			okklSag6Right = null;
			okklSag3Right = null;
			okklVertRight = null;

			crossbiteRight = false;
			crossbiteRightNote = null;
			scissorbiteRight = false;
			scissorbiteRightNote = null;
			horizontalOverbite1Plus = null;
			horizontalOverbitePlus1 = null;
			verticalOverbite1Plus = null;
			verticalOverbitePlus1 = null;
			centerlineUpperjawRight = 0;
			centerlineUpperjawLeft = 0;
			centerlineLowerjawRight = 0;
			centerlineLowerjawLeft = 0;
			okklSag3Left = null;
			okklSag6Left = null;
			okklVertLeft = null;

			crossbiteLeft = false;
			crossbiteLeftNote = null;
			scissorbiteLeft = false;
			scissorbiteLeftNote = null;
			okklNotes = null;
			diastema = null;
			spacingRightUpperjaw = null;
			spacingIncisivesUpperjaw = null;
			spacingLeftUpperjaw = null;
			spacingRightLowerjaw = null;
			spacingIncisivesLowerjaw = null;
			spacingLeftLowerjaw = null;
			spacingNotes = null;
			profile = null;

			verticalInsicivRelation = null;
			tmj = null;
			lip = null;
			leading = null;
			tongueFunction = null;

			habitsSinking = null;
			mouthHygiene = null;
			trauma = null;
			erosions = null;
			ortoStatus = null;
			newVisitation = null;
			// Assigns a fresh empty list rather than null, so prepareForSave can still iterate it.
			// A list a caller fetched earlier through RiskEvaluation is left as it was.
			riskEvaluation = new ArrayList();
			riskEvaluationOther = null;
			riskEvaluationNote = null;
		}

		/// <summary>
		/// Declared with new, so it hides the base member and runs only when called through this
		/// type. It fills the properties from JournalInterventionResult.SubResults. Only the risk
		/// list is reset first, so every other field keeps its earlier value unless a matching
		/// result overwrites it.
		/// </summary>
		public new void setFromResult()
		{
			// Starting from a new list keeps a repeated load from appending the same risk codes a
			// second time.
			RiskEvaluation = new ArrayList();

			getIntValue("foo");
			List<JournalInterventionResultObject> subResults = JournalInterventionResult.SubResults;
			// Sort rearranges the list returned by SubResults in place using
			// InterventionResultSorter. Later matches overwrite earlier ones and risk codes are
			// appended in loop order. This order therefore decides which of two same-typed results
			// wins and the order of RiskEvaluation.
			subResults.Sort(new InterventionResultSorter());

			// Every code is tested with a separate if rather than else-if. A result fills each
			// field whose code equals its type, and a result whose type matches no code is
			// ignored.
			foreach (JournalInterventionResultObject jio in subResults)
			{
				if (jio.ResultType == ELEM_DENTITION_DISTAL)
				{
					DentitionDistal = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_DENTITION_MESSIAL)
				{
					DentitionMessial = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_DENTITION_ABNORMALITIES)
				{
					DentitionAbnormalities = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_APLASI)
				{
					Aplasi = new StrSimple(jio).StringValue;
				}
				// A choice and its note may arrive in either order and still merge. Choice X then
				// note "t" gives a space with X, and then a space with X, RESULT_AGENESI_NOTE,
				// OUTCOME_AGENESI_NOTE and "t". Note first gives a space with an empty klass id
				// and the note fields, and the later choice copies those note fields next to X,
				// ending the same.
				if (jio.ResultType == ELEM_AGENESI)
				{
					if (Agenesi == null)
					{
						Agenesi = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						Agenesi = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, Agenesi.SelectedNoteKlassId, Agenesi.EventSpaceNoteKlassId, Agenesi.CustomNote);
					}
				}
				// A note loaded before any choice starts with an empty selected klass id. A choice
				// result that follows replaces the id and keeps the note.
				if (jio.ResultType == RESULT_AGENESI_NOTE)
				{
					if (Agenesi == null)
					{
						Agenesi = new OrtoVisitationKlassEventSpace("", RESULT_AGENESI_NOTE, OUTCOME_AGENESI_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						Agenesi = new OrtoVisitationKlassEventSpace(Agenesi.SelectedKlassId, RESULT_AGENESI_NOTE, OUTCOME_AGENESI_NOTE, new StrSimple(jio).StringValue);
					}
				}
				if (jio.ResultType == ELEM_ECTOPI)
				{
					if (Ectopi == null)
					{
						Ectopi = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						Ectopi = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, Ectopi.SelectedNoteKlassId, Ectopi.EventSpaceNoteKlassId, Ectopi.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_ECTOPI_NOTE)
				{
					if (Ectopi == null)
					{
						Ectopi = new OrtoVisitationKlassEventSpace("", RESULT_ECTOPI_NOTE, OUTCOME_ECTOPI_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						Ectopi = new OrtoVisitationKlassEventSpace(Ectopi.SelectedKlassId, RESULT_ECTOPI_NOTE, OUTCOME_ECTOPI_NOTE, new StrSimple(jio).StringValue);
					}
				}
				if (jio.ResultType == ELEM_INVERTED)
				{
					Inverted = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_OKKL_SAG_6_RIGHT)
				{
					if (OkklSag6Right == null)
					{
						OkklSag6Right = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						OkklSag6Right = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, OkklSag6Right.SelectedNoteKlassId, OkklSag6Right.EventSpaceNoteKlassId, OkklSag6Right.CustomNote);
					}
				}
				// The RESULT code is stored as the note id, so prepareForSave writes this note
				// back under the same sixth-position right-side code.
				if (jio.ResultType == RESULT_SAG6_RIGHT_NOTE)
				{
					if (OkklSag6Right == null)
					{
						OkklSag6Right = new OrtoVisitationKlassEventSpace("", RESULT_SAG6_RIGHT_NOTE, OUTCOME_OKKL_SAG_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						OkklSag6Right = new OrtoVisitationKlassEventSpace(OkklSag6Right.SelectedKlassId, RESULT_SAG6_RIGHT_NOTE, OUTCOME_OKKL_SAG_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_OKKL_SAG_3_RIGHT)
				{
					if (OkklSag3Right == null)
					{
						OkklSag3Right = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						OkklSag3Right = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, OkklSag3Right.SelectedNoteKlassId, OkklSag3Right.EventSpaceNoteKlassId, OkklSag3Right.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_SAG3_RIGHT_NOTE)
				{
					if (OkklSag3Right == null)
					{
						OkklSag3Right = new OrtoVisitationKlassEventSpace("", RESULT_SAG3_RIGHT_NOTE, OUTCOME_OKKL_SAG_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						OkklSag3Right = new OrtoVisitationKlassEventSpace(OkklSag3Right.SelectedKlassId, RESULT_SAG3_RIGHT_NOTE, OUTCOME_OKKL_SAG_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_OKKL_VERT_RIGHT)
				{
					if (OkklVertRight == null)
					{
						OkklVertRight = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						OkklVertRight = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, OkklVertRight.SelectedNoteKlassId, OkklVertRight.EventSpaceNoteKlassId, OkklVertRight.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_OKKL_VERT_RIGHT_NOTE)
				{
					if (OkklVertRight == null)
					{
						OkklVertRight = new OrtoVisitationKlassEventSpace("", RESULT_OKKL_VERT_RIGHT_NOTE, OUTCOME_OKKL_VERT_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						OkklVertRight = new OrtoVisitationKlassEventSpace(OkklVertRight.SelectedKlassId, RESULT_OKKL_VERT_RIGHT_NOTE, OUTCOME_OKKL_VERT_NOTE, new StrSimple(jio).StringValue);
					}
				}

				// Flags are read with BinarySimple, the same wrapper prepareForSave uses to write
				// them.
				if (jio.ResultType == ELEM_CROSSBITE_RIGHT)
				{
					CrossbiteRight = new BinarySimple(jio).BinaryValue;
				}
				if (jio.ResultType == ELEM_CROSSBITE_RIGHT_NOTE)
				{
					CrossbiteRightNote = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SCISSORBITE_RIGHT)
				{
					ScissorbiteRight = new BinarySimple(jio).BinaryValue;
				}
				if (jio.ResultType == ELEM_SCISSORBITE_RIGHT_NOTE)
				{
					ScissorbiteRightNote = new StrSimple(jio).StringValue;
				}
				// JournalInterventionResultToNullableDouble turns blank text into null and throws
				// ApplicationException for text it cannot parse. Such an exception stops the load
				// part-way, with fields earlier in the sorted order already set.
				if (jio.ResultType == ELEM_HORIZONTAL_OVERBITE_1PLUS)
				{
					HorizontalOverbite1Plus = JournalInterventionResultToNullableDouble(jio);
				}
				if (jio.ResultType == ELEM_HORIZONTAL_OVERBITE_PLUS1)
				{
					HorizontalOverbitePlus1 = JournalInterventionResultToNullableDouble(jio);
				}
				if (jio.ResultType == ELEM_VERTICAL_OVERBITE_1PLUS)
				{
					VerticalOverbite1Plus = JournalInterventionResultToNullableDouble(jio);
				}
				if (jio.ResultType == ELEM_VERTICAL_OVERBITE_PLUS1)
				{
					VerticalOverbitePlus1 = JournalInterventionResultToNullableDouble(jio);
				}
				// int.Parse throws on blank or non-integer text and aborts the rest of the load.
				// Text written by prepareForSave is int.ToString output, which parses back to the
				// same number.
				if (jio.ResultType == ELEM_CENTERLINE_UPPERJAW_RIGHT)
				{
					CenterlineUpperjawRight = int.Parse(new StrSimple(jio).StringValue);
				}
				if (jio.ResultType == ELEM_CENTERLINE_UPPERJAW_LEFT)
				{
					CenterlineUpperjawLeft = int.Parse(new StrSimple(jio).StringValue);
				}
				if (jio.ResultType == ELEM_CENTERLINE_LOWERJAW_RIGHT)
				{
					CenterlineLowerjawRight = int.Parse(new StrSimple(jio).StringValue);
				}
				if (jio.ResultType == ELEM_CENTERLINE_LOWERJAW_LEFT)
				{
					CenterlineLowerjawLeft = int.Parse(new StrSimple(jio).StringValue);
				}

				if (jio.ResultType == ELEM_OKKL_SAG_3_LEFT)
				{
					if (OkklSag3Left == null)
					{
						OkklSag3Left = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						OkklSag3Left = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, OkklSag3Left.SelectedNoteKlassId, OkklSag3Left.EventSpaceNoteKlassId, OkklSag3Left.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_SAG3_LEFT_NOTE)
				{
					if (OkklSag3Left == null)
					{
						OkklSag3Left = new OrtoVisitationKlassEventSpace("", RESULT_SAG3_LEFT_NOTE, OUTCOME_OKKL_SAG_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						OkklSag3Left = new OrtoVisitationKlassEventSpace(OkklSag3Left.SelectedKlassId, RESULT_SAG3_LEFT_NOTE, OUTCOME_OKKL_SAG_NOTE, new StrSimple(jio).StringValue);
					}
				}
				if (jio.ResultType == ELEM_OKKL_SAG_6_LEFT)
				{
					if (OkklSag6Left == null)
					{
						OkklSag6Left = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						OkklSag6Left = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, OkklSag6Left.SelectedNoteKlassId, OkklSag6Left.EventSpaceNoteKlassId, OkklSag6Left.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_SAG6_LEFT_NOTE)
				{
					if (OkklSag6Left == null)
					{
						OkklSag6Left = new OrtoVisitationKlassEventSpace("", RESULT_SAG6_LEFT_NOTE, OUTCOME_OKKL_SAG_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						OkklSag6Left = new OrtoVisitationKlassEventSpace(OkklSag6Left.SelectedKlassId, RESULT_SAG6_LEFT_NOTE, OUTCOME_OKKL_SAG_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_OKKL_VERT_LEFT)
				{
					if (OkklVertLeft == null)
					{
						OkklVertLeft = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						OkklVertLeft = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, OkklVertLeft.SelectedNoteKlassId, OkklVertLeft.EventSpaceNoteKlassId, OkklVertLeft.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_OKKL_VERT_LEFT_NOTE)
				{
					if (OkklVertLeft == null)
					{
						OkklVertLeft = new OrtoVisitationKlassEventSpace("", RESULT_OKKL_VERT_LEFT_NOTE, OUTCOME_OKKL_VERT_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						OkklVertLeft = new OrtoVisitationKlassEventSpace(OkklVertLeft.SelectedKlassId, RESULT_OKKL_VERT_LEFT_NOTE, OUTCOME_OKKL_VERT_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_CROSSBITE_LEFT)
				{
					CrossbiteLeft = new BinarySimple(jio).BinaryValue;
				}
				if (jio.ResultType == ELEM_CROSSBITE_LEFT_NOTE)
				{
					CrossbiteLeftNote = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SCISSORBITE_LEFT)
				{
					ScissorbiteLeft = new BinarySimple(jio).BinaryValue;
				}
				if (jio.ResultType == ELEM_SCISSORBITE_LEFT_NOTE)
				{
					ScissorbiteLeftNote = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_OKKL_NOTE)
				{
					OkklNotes = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_DIASTEMA)
				{
					Diastema = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SPACING_RIGHT_UPPERJAW)
				{
					SpacingRightUpperjaw = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SPACING_INCISIVES_UPPERJAW)
				{
					SpacingIncisivesUpperjaw = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SPACING_LEFT_UPPERJAW)
				{
					SpacingLeftUpperjaw = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SPACING_RIGHT_LOWERJAW)
				{
					SpacingRightLowerjaw = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SPACING_INCISIVES_LOWERJAW)
				{
					SpacingIncisivesLowerjaw = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SPACING_LEFT_LOWERJAW)
				{
					SpacingLeftLowerjaw = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_SPACING_NOTE)
				{
					SpacingNotes = new StrSimple(jio).StringValue;
				}
				// Read as plain text, although prepareForSave stores it through KlassSimple.
				// OrtoStatus below is read the same way.
				if (jio.ResultType == ELEM_PROFILE)
				{
					Profile = new StrSimple(jio).StringValue;
				}

				if (jio.ResultType == ELEM_VERTICAL_INSICIV_RELATION)
				{
					if (VerticalInsicivRelation == null)
					{
						VerticalInsicivRelation = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						VerticalInsicivRelation = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, VerticalInsicivRelation.SelectedNoteKlassId, VerticalInsicivRelation.EventSpaceNoteKlassId, VerticalInsicivRelation.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_VERTICALINCISIV_NOTE)
				{
					if (VerticalInsicivRelation == null)
					{
						VerticalInsicivRelation = new OrtoVisitationKlassEventSpace("", RESULT_VERTICALINCISIV_NOTE, OUTCOME_VERTICALINCISIV_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						VerticalInsicivRelation = new OrtoVisitationKlassEventSpace(VerticalInsicivRelation.SelectedKlassId, RESULT_VERTICALINCISIV_NOTE, OUTCOME_VERTICALINCISIV_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_TMJ)
				{
					if (TMJ == null)
					{
						TMJ = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						TMJ = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, TMJ.SelectedNoteKlassId, TMJ.EventSpaceNoteKlassId, TMJ.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_TMJ_NOTE)
				{
					if (TMJ == null)
					{
						TMJ = new OrtoVisitationKlassEventSpace("", RESULT_TMJ_NOTE, OUTCOME_TMJ_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						TMJ = new OrtoVisitationKlassEventSpace(TMJ.SelectedKlassId, RESULT_TMJ_NOTE, OUTCOME_TMJ_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_LIP)
				{
					if (Lip == null)
					{
						Lip = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						Lip = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, Lip.SelectedNoteKlassId, Lip.EventSpaceNoteKlassId, Lip.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_LIP_NOTE)
				{
					if (Lip == null)
					{
						Lip = new OrtoVisitationKlassEventSpace("", RESULT_LIP_NOTE, OUTCOME_LIP_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						Lip = new OrtoVisitationKlassEventSpace(Lip.SelectedKlassId, RESULT_LIP_NOTE, OUTCOME_LIP_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_LEADING)
				{
					if (Leading == null)
					{
						Leading = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						Leading = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, Leading.SelectedNoteKlassId, Leading.EventSpaceNoteKlassId, Leading.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_LEADING_NOTE)
				{
					if (Leading == null)
					{
						Leading = new OrtoVisitationKlassEventSpace("", RESULT_LEADING_NOTE, OUTCOME_LEADING_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						Leading = new OrtoVisitationKlassEventSpace(Leading.SelectedKlassId, RESULT_LEADING_NOTE, OUTCOME_LEADING_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_TONGUE_FUNCTION)
				{
					if (TongueFunction == null)
					{
						TongueFunction = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue);
					}
					else
					{
						TongueFunction = new OrtoVisitationKlassEventSpace(new KlassSimple(jio).KlassIdValue, TongueFunction.SelectedNoteKlassId, TongueFunction.EventSpaceNoteKlassId, TongueFunction.CustomNote);
					}
				}
				if (jio.ResultType == RESULT_TONGUE_FUNCTION_NOTE)
				{
					if (TongueFunction == null)
					{
						TongueFunction = new OrtoVisitationKlassEventSpace("", RESULT_TONGUE_FUNCTION_NOTE, OUTCOME_TONGUE_FUNCTION_NOTE, new StrSimple(jio).StringValue);
					}
					else
					{
						TongueFunction = new OrtoVisitationKlassEventSpace(TongueFunction.SelectedKlassId, RESULT_TONGUE_FUNCTION_NOTE, OUTCOME_TONGUE_FUNCTION_NOTE, new StrSimple(jio).StringValue);
					}
				}

				if (jio.ResultType == ELEM_HABITS_SINKING)
				{
					HabitsSinking = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_MOUTH_HYGIENE)
				{
					MouthHygiene = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_TRAUMA)
				{
					Trauma = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_EROSIONS)
				{
					Erosions = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_ORTO_STATUS)
				{
					OrtoStatus = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_NEW_VISITATION)
				{
					NewVisitation = new StrSimple(jio).StringValue;
				}

				// Each risk result is looked up through jem by its stored text, and the returned
				// symbol is appended whatever it is. RiskEvaluation thus gets one entry per stored
				// result, in sorted order.
				if (jio.ResultType == ELEM_RISK_EVALUATION)
				{
					JournalSymbolObject riskCode = jem.GetSymbol(new StrSimple(jio).StringValue);
					riskEvaluation.Add(riskCode);
				}
				if (jio.ResultType == ELEM_RISK_EVALUATION_OTHER)
				{
					RiskEvaluationOther = new StrSimple(jio).StringValue;
				}
				if (jio.ResultType == ELEM_RISK_EVALUATION_NOTE)
				{
					RiskEvaluationNote = new StrSimple(jio).StringValue;
				}
			}
		}

		#endregion Public Methods

		#region Private Methods

		/// <summary>
		/// Converts a stored overbite result back to a number. Empty or whitespace-only text means
		/// no measurement and gives null. Any other text must parse with Double.TryParse under the
		/// current culture.
		/// </summary>
		private double? JournalInterventionResultToNullableDouble(JournalInterventionResultObject j)
		{
			string stringValue = new StrSimple(j).StringValue;
			if (string.IsNullOrEmpty(stringValue.Trim()))
			{
				return null;
			}

			double d;
			// On failure the message quotes the rejected text and shows the expected shape, built
			// from the current culture's decimal separator and negative sign. With "," and "-",
			// the shape reads 'XX,XX' or '-XX,XX'.
			if (!Double.TryParse(stringValue, out d))
			{
				var formatInfo = System.Globalization.CultureInfo.CurrentCulture.NumberFormat;
				var separator = formatInfo.NumberDecimalSeparator;
				var negsign = formatInfo.NegativeSign;
				throw new ApplicationException(string.Format("Kan ikke konvertere strengen '{0}' til et decimaltal. Formatet skal være 'XX{1}XX' eller '{2}XX{1}XX'.", stringValue, separator, negsign));
			}
			return d;
		}

		/// <summary>
		/// True only when the whole string is one or more characters that .NET's \d accepts, which
		/// includes non-ASCII decimal digits. An empty string, a sign or a separator gives false,
		/// and Regex.IsMatch throws ArgumentNullException for null.
		/// </summary>
		private bool IsNumeric(string subject)
		{
			//Process using a regex
			return System.Text.RegularExpressions.Regex.IsMatch(subject, @"^\d+$");
		}

		#endregion Private Methods
	}
}
