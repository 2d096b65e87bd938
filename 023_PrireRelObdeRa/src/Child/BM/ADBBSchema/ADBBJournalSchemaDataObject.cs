/*
 * Holds one ADBB schema's answers as properties tagged with element codes. From them it derives
 * the display title, per-question scores, a total score, and the schema type the manager uses to
 * build its note. There are eight questions, each taking one of five answers scored 0 to 4, so the
 * total ranges from 0 to 32, or is null when nothing is answered. Header dates and the child's CPR
 * number are read on demand from linked objects, and both throw when the link is missing.
 */
using System;
using System.Runtime.CompilerServices;
using System.Text;
using PrireRel.Data;
using PrireRel.Journal;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	/// <summary>
	/// An ADBB is one of 6 Schemas: ADBB1, ADBB2, ADBB3, ADBB4, ADBB5, ADBB6. This is a superclass for all of these.
	/// </summary>
	public class ADBBJournalSchemaDataObject : JournalSchemaDataObject
	{
		#region Constants

		/// <summary>
		/// Result type code handed to the base class through GetResultType.
		/// </summary>
		private const string RESULT_TYPE = "TMSCA";

		// elementer
		private const string PREFIX_RESULTS = "TMSCAA";
		/// <summary>
		/// Element codes are the results prefix followed by a three-digit number. For example, the
		/// edition element is the prefix plus "002".
		/// </summary>
		private const string ELEM_ADBB_VISITATION_DATE = PREFIX_RESULTS + "001";
		private const string ELEM_ADBB_EDITION = PREFIX_RESULTS + "002";
		private const string ELEM_ADBB_QUESTION_FACIAL_EXPRESSION = PREFIX_RESULTS + "003";
		private const string ELEM_ADBB_QUESTION_EYE_CONTACT = PREFIX_RESULTS + "004";
		private const string ELEM_ADBB_QUESTION_GENERAL_ACTIVITY_LEVEL = PREFIX_RESULTS + "005";
		private const string ELEM_ADBB_QUESTION_SELF_STIMULATING_BEHAVIOR = PREFIX_RESULTS + "006";
		private const string ELEM_ADBB_QUESTION_VOCALIZATION = PREFIX_RESULTS + "007";
		private const string ELEM_ADBB_QUESTION_REACTION_TIME_REGARDING_STIMULATION = PREFIX_RESULTS + "008";
		private const string ELEM_ADBB_QUESTION_RELATION = PREFIX_RESULTS + "009";
		private const string ELEM_ADBB_QUESTION_ATTENTION_INITIATION_AND_FIXATION = PREFIX_RESULTS + "010";
		private const string ELEM_ADBB_SUMMARIZE_NO_FILL = PREFIX_RESULTS + "011";
		private const string ELEM_ADBB_SUMMARIZE_OTHER_TEXT = PREFIX_RESULTS + "012";
		private const string ELEM_ADBB_SUMMARIZE_REFERRED_TEXT = PREFIX_RESULTS + "013";

		// Enums
		private const string PREFIX_ENUM = "TMSCAB";
		/// <summary>
		/// Enum member codes are the enum prefix, a three-digit group number, and a letter per
		/// member. For example, edition 3 is group 001 with letter C.
		/// </summary>
		public const string CONST_ADBB_EDITION_ADBB1 = PREFIX_ENUM + "001A";
		public const string CONST_ADBB_EDITION_ADBB2 = PREFIX_ENUM + "001B";
		public const string CONST_ADBB_EDITION_ADBB3 = PREFIX_ENUM + "001C";
		public const string CONST_ADBB_EDITION_ADBB4 = PREFIX_ENUM + "001D";
		public const string CONST_ADBB_EDITION_ADBB5 = PREFIX_ENUM + "001E";
		public const string CONST_ADBB_EDITION_ADBB6 = PREFIX_ENUM + "001F";
		/// <summary>
		/// Group 002 tags the five answer levels, in the same order as their scores 0 to 4.
		/// </summary>
		private const string CONST_ADBB_QUESTION_NORMAL = PREFIX_ENUM + "002A";
		private const string CONST_ADBB_QUESTION_A_BIT_ODD_BEHAVIOR = PREFIX_ENUM + "002B";
		private const string CONST_ADBB_QUESTION_ODD_BEHAVIOR = PREFIX_ENUM + "002C";
		private const string CONST_ADBB_QUESTION_VERY_ODD_BEHAVIOR = PREFIX_ENUM + "002D";
		private const string CONST_ADBB_QUESTION_MASSIVE_ODD_BEHAVIOR = PREFIX_ENUM + "002E";
		/// <summary>
		/// Group 003 tags the four reasons for not filling in the schema.
		/// </summary>
		private const string CONST_ADBB_SUMMARIZE_NO_FILL_CHILD_SLEEPING = PREFIX_ENUM + "003A";
		private const string CONST_ADBB_SUMMARIZE_NO_FILL_CHILD_TIRED = PREFIX_ENUM + "003B";
		private const string CONST_ADBB_SUMMARIZE_NO_FILL_DO_NOT_WANT = PREFIX_ENUM + "003C";
		private const string CONST_ADBB_SUMMARIZE_NO_FILL_OTHER = PREFIX_ENUM + "003D";

		#endregion Constants

		public ADBBJournalSchemaDataObject()
		{
		}

		public bool HasNotBeenSaved { get; set; }

		/// <summary>
		/// Overrides the base hook with this schema's result type code.
		/// </summary>
		protected override string GetResultType()
		{
			return RESULT_TYPE;
		}

		#region Schema parameters

		/// <summary>
		/// Edition is not nullable. A base object built with the parameterless constructor has
		/// ADBB1stTime, because that member has the value 0.
		/// </summary>
		[SKSCode(ELEM_ADBB_EDITION)]
		public ADBBEditions ADBBEdition { get; set; }

		[SKSCode(ELEM_ADBB_VISITATION_DATE)]
		public DateTime Visitationsdato { get; set; }

		/// <summary>
		/// Each of the eight question answers is nullable; null means unanswered and is skipped in
		/// scores and in the note.
		/// </summary>
		[SKSCode(ELEM_ADBB_QUESTION_FACIAL_EXPRESSION)]
		public Answers? FacialExpression { get; set; }

		[SKSCode(ELEM_ADBB_QUESTION_EYE_CONTACT)]
		public Answers? EyeContact { get; set; }

		[SKSCode(ELEM_ADBB_QUESTION_GENERAL_ACTIVITY_LEVEL)]
		public Answers? GeneralActivityLevel { get; set; }

		[SKSCode(ELEM_ADBB_QUESTION_SELF_STIMULATING_BEHAVIOR)]
		public Answers? SelfStimulatingBehavior { get; set; }

		[SKSCode(ELEM_ADBB_QUESTION_VOCALIZATION)]
		public Answers? Vocalization { get; set; }

		[SKSCode(ELEM_ADBB_QUESTION_REACTION_TIME_REGARDING_STIMULATION)]
		public Answers? ReactionTimeRegardingStimulation { get; set; }

		[SKSCode(ELEM_ADBB_QUESTION_RELATION)]
		public Answers? Relation { get; set; }

		[SKSCode(ELEM_ADBB_QUESTION_ATTENTION_INITIATION_AND_FIXATION)]
		public Answers? AttentionInitiationAndFixation { get; set; }

		/// <summary>
		/// When this is set, the manager writes a not-filled-in note instead of the answers.
		/// </summary>
		[SKSCode(ELEM_ADBB_SUMMARIZE_NO_FILL)]
		public SummarizeNoFillInReasons? SummarizeNoFillIn { get; set; }

		/// <summary>
		/// Used in the note only when the reason is Other.
		/// </summary>
		[SKSCode(ELEM_ADBB_SUMMARIZE_OTHER_TEXT)]
		public string ADBBSummarizeOtherText { get; set; }

		/// <summary>
		/// Added to the note only when non-empty.
		/// </summary>
		[SKSCode(ELEM_ADBB_SUMMARIZE_REFERRED_TEXT)]
		public string ADBBSummarizeReferredText { get; set; }

		#endregion

		/// <summary>
		/// Builds a display title such as "ADBB 2 (number)". Reading it also reads Cpr, so it
		/// throws when the schema has no course entry.
		/// </summary>
		public string SchemaTitle
		{
			get
			{
				var title = new StringBuilder("ADBB");
				if (ADBBEdition == ADBBEditions.ADBB1stTime)
				{
					title.Append(" 1");
				}
				else if (ADBBEdition == ADBBEditions.ADBB2ndTime)
				{
					title.Append(" 2");
				}
				else if (ADBBEdition == ADBBEditions.ADBB3rdTime)
				{
					title.Append(" 3");
				}
				else if (ADBBEdition == ADBBEditions.ADBB4thTime)
				{
					title.Append(" 4");
				}
				else if (ADBBEdition == ADBBEditions.ADBB5thTime)
				{
					title.Append(" 5");
				}
				else if (ADBBEdition == ADBBEditions.ADBB6thTime)
				{
					title.Append(" 6");
				}
				// The parenthesised part is left out only when no patient was found for the course
				// entry.
				if (Cpr != null)
				{
					title.Append(" (");
					title.Append(Cpr);
					title.Append(")");
				}

				return title.ToString();
			}
		}

		/// <summary>
		/// Throws instead of returning a default when no header is attached; DocumentedBy below
		/// follows the same rule.
		/// </summary>
		public DateTime Documented
		{
			get
			{
				if (Header == null)
				{
					throw new Exception("The ADBB schema selected does not have a header associated.");
				}
				else
				{
					return Header.DocumentedDate;
				}
			}
		}

		public string DocumentedBy
		{
			get
			{
				if (Header == null)
				{
					throw new Exception("The ADBB schema selected does not have a header associated.");
				}
				else
				{
					return Header.DocumentedBy.ToString();
				}
			}
		}

		/// <summary>
		/// Cache for Cpr. The flag, not a null check, records that the lookup ran, so a null result
		/// is cached too.
		/// </summary>
		private bool cprFetched = false;
		private string cpr;

		public string Cpr
		{
			get
			{
				if (!cprFetched)
				{
					// If there is no journal entry, the throw happens before the flag is set, so
					// the next read tries the lookup again.
					var item = this.Course.getJournalEntryObject();
					if (item == null)
					{
						throw new Exception("The ADBB-schema selected is not associated with a course.");
					}
					// The patient is looked up by the entry's patient id converted to a string.
					var patient = (Child.DL.ChildObject)Data.DataManagerFactory.childDataManager.GetObjectByID(item.PatientId.ToString());
					// Set before the null check, so a missing patient is remembered as null and
					// not looked up again.
					cprFetched = true;
					if (patient != null)
					{
						cpr = patient.CprMassaged;
					}
					else
					{
						cpr = null;
					}
				}

				return cpr;
			}
		}

		/// <summary>
		/// Turns an answer into its score, from 0 for Normal up to 4 for MassiveOddBehavior. An
		/// unanswered question gives null.
		/// </summary>
		private int? CalcScore(Answers? answer)
		{
			if (!answer.HasValue)
				return null;
			switch (answer)
			{
				case Answers.Normal:
					return 0;
				case Answers.ABitOddBehavior:
					return 1;
				case Answers.OddBehavior:
					return 2;
				case Answers.VeryOddBehavior:
					return 3;
				case Answers.MassiveOddBehavior:
					return 4;
			}
			// A value outside the named members scores 0 instead of throwing.
			return 0;
		}

		/// <summary>
		/// Each score is recomputed from its answer on every read; nothing is cached.
		/// </summary>
		public int? AttentionInitiationAndFixationScore { get { return CalcScore(AttentionInitiationAndFixation); } }
		public int? EyeContactScore { get { return CalcScore(EyeContact); } }
		public int? FacialExpressionScore { get { return CalcScore(FacialExpression); } }
		public int? GeneralActivityLevelScore { get { return CalcScore(GeneralActivityLevel); } }
		public int? SelfStimulatingBehaviorScore { get { return CalcScore(SelfStimulatingBehavior); } }
		public int? VocalizationScore { get { return CalcScore(Vocalization); } }
		public int? ReactionTimeRegardingStimulationScore { get { return CalcScore(ReactionTimeRegardingStimulation); } }
		public int? RelationScore { get { return CalcScore(Relation); } }

		/// <summary>
		/// Null only when all eight questions are unanswered. Otherwise it sums the answered
		/// scores, with unanswered questions adding nothing. Example: FacialExpression OddBehavior
		/// (2) plus EyeContact VeryOddBehavior (3), with the rest null, totals 5.
		/// </summary>
		public int? TotalScore
		{
			get
			{
				if (AttentionInitiationAndFixationScore == null && EyeContactScore == null && FacialExpressionScore == null
						&& GeneralActivityLevelScore == null && SelfStimulatingBehaviorScore == null && VocalizationScore == null
						&& ReactionTimeRegardingStimulationScore == null && RelationScore == null)
					return null;
				int total = 0;
				if (AttentionInitiationAndFixationScore != null)
					total += (int)AttentionInitiationAndFixationScore;
				if (EyeContactScore != null)
					total += (int)EyeContactScore;
				if (FacialExpressionScore != null)
					total += (int)FacialExpressionScore;
				if (GeneralActivityLevelScore != null)
					total += (int)GeneralActivityLevelScore;
				if (SelfStimulatingBehaviorScore != null)
					total += (int)SelfStimulatingBehaviorScore;
				if (VocalizationScore != null)
					total += (int)VocalizationScore;
				if (ReactionTimeRegardingStimulationScore != null)
					total += (int)ReactionTimeRegardingStimulationScore;
				if (RelationScore != null)
					total += (int)RelationScore;
				return total;
			}
		}

		/// <summary>
		/// Maps the edition to the matching schema type. It returns null only for a value outside
		/// the six named editions, such as an integer cast to the enum.
		/// </summary>
		public ADBBSchemaTypes? ADBBSchemaType
		{
			get
			{
				switch (ADBBEdition)
				{
					case ADBBEditions.ADBB6thTime:
						return ADBBSchemaTypes.ADBB6;
					case ADBBEditions.ADBB5thTime:
						return ADBBSchemaTypes.ADBB5;
					case ADBBEditions.ADBB4thTime:
						return ADBBSchemaTypes.ADBB4;
					case ADBBEditions.ADBB3rdTime:
						return ADBBSchemaTypes.ADBB3;
					case ADBBEditions.ADBB2ndTime:
						return ADBBSchemaTypes.ADBB2;
					case ADBBEditions.ADBB1stTime:
						return ADBBSchemaTypes.ADBB1;
					default:
						return null;
				}
			}
		}

		#region Enums

		/// <summary>
		/// Member order gives ADBB1stTime the value 0, which makes it the default edition.
		/// </summary>
		public enum ADBBEditions
		{
			[SKSCode(CONST_ADBB_EDITION_ADBB1)]
			ADBB1stTime,
			[SKSCode(CONST_ADBB_EDITION_ADBB2)]
			ADBB2ndTime,
			[SKSCode(CONST_ADBB_EDITION_ADBB3)]
			ADBB3rdTime,
			[SKSCode(CONST_ADBB_EDITION_ADBB4)]
			ADBB4thTime,
			[SKSCode(CONST_ADBB_EDITION_ADBB5)]
			ADBB5thTime,
			[SKSCode(CONST_ADBB_EDITION_ADBB6)]
			ADBB6thTime
		}

		/// <summary>
		/// Member order matches the scores: Normal is 0 and MassiveOddBehavior is 4.
		/// </summary>
		public enum Answers
		{
			[SKSCode(CONST_ADBB_QUESTION_NORMAL)]
			Normal,
			[SKSCode(CONST_ADBB_QUESTION_A_BIT_ODD_BEHAVIOR)]
			ABitOddBehavior,
			[SKSCode(CONST_ADBB_QUESTION_ODD_BEHAVIOR)]
			OddBehavior,
			[SKSCode(CONST_ADBB_QUESTION_VERY_ODD_BEHAVIOR)]
			VeryOddBehavior,
			[SKSCode(CONST_ADBB_QUESTION_MASSIVE_ODD_BEHAVIOR)]
			MassiveOddBehavior
		}

		/// <summary>
		/// Reasons the schema could not be filled in; Other is paired with free text.
		/// </summary>
		public enum SummarizeNoFillInReasons
		{
			[SKSCode(CONST_ADBB_SUMMARIZE_NO_FILL_CHILD_SLEEPING)]
			ChildSleeping,
			[SKSCode(CONST_ADBB_SUMMARIZE_NO_FILL_CHILD_TIRED)]
			ChildTired,
			[SKSCode(CONST_ADBB_SUMMARIZE_NO_FILL_DO_NOT_WANT)]
			DoNotWant,
			[SKSCode(CONST_ADBB_SUMMARIZE_NO_FILL_OTHER)]
			Other
		}
		#endregion
	}
}
