/*
 * After an ADBB schema is saved, turns its answers into a text note and stores it as a healthcare
 * home-visit continuation item for the manager's entity. The note is built in order with a note
 * builder. First comes a title carrying the edition number. Next comes either the reason the
 * schema was not filled in, or the answered questions under a score band. Any referral text comes
 * last. Subclasses supply only the data object and the codes; the note logic is shared by all six
 * editions.
 */
using log4net;
using PrireRel.Journal;
using PrireRel.ObdeRa.Journal.BM;
using static PrireRel.ObdeRa.Child.BM.ADBBSchema.ADBBJournalSchemaDataObject;

namespace PrireRel.ObdeRa.Child.BM.ADBBSchema
{
	/// <summary>
	/// An ADBB is one of 6 Schemas: ADBB1, ADBB2, ADBB3, ADBB4, ADBB5, ADBB6. This is a superclass for all of these.
	/// </summary>
	public abstract class ADBBJournalSchemaBusinessManager : GenericOneItemManager
	{
		protected ADBBJournalSchemaBusinessManager(int entityId, JournalInterventionResultManager JRM, JournalEntryManager JEM) : base (entityId, JRM, JEM) {}

		/// <summary>
		/// Runs the base save handling first, so the continuation item is added only after that
		/// handling has returned without throwing.
		/// </summary>
		protected override void OnJournalSchemaSaved(JournalSchemaDataObject journalSchemaDataObject)
		{
			base.OnJournalSchemaSaved(journalSchemaDataObject);
			// The cast throws InvalidCastException if the saved object is not an ADBB data object.
			// The item is filed under the manager's own entity id, not under an id read from the
			// data object.
			AddJournalContinuationItems((ADBBJournalSchemaDataObject)journalSchemaDataObject, this._entityId);
		}

		internal void AddJournalContinuationItems(ADBBJournalSchemaDataObject obj, int entityId)
		{
			// A new continuation manager is created on every call. Category and type are fixed, so
			// every ADBB note lands as a healthcare home visit.
			var continuationBM = new ContinuationBusinessManager(entityId);
			var continuation = new ContinuationItem();
			continuation.ContinuationCategory = enumContinuationCategory.Healthcare;
			continuation.ContinuationType = enumContinuationType.HomeVisit;
			// The nullable schema type is cast to its value. It is null only when the edition is
			// outside the six named members, and then the cast throws InvalidOperationException
			// before anything is added.
			continuation.Text = GenerateContinuationNote(obj, (ADBBSchemaTypes)obj.ADBBSchemaType);

			continuationBM.add(continuation);
		}

		/// <summary>
		/// Builds the note text. The title here has no space before the digit, unlike SchemaTitle.
		/// Example: ADBB3 gives "ADBB3".
		/// </summary>
		internal string GenerateContinuationNote(ADBBJournalSchemaDataObject obj, ADBBSchemaTypes type)
		{
			var cnb = new ContinuationNoteBuilder();

			var title = "ADBB";
			switch (type)
			{
				case ADBBSchemaTypes.ADBB1:
					title += "1";
					break;
				case ADBBSchemaTypes.ADBB2:
					title += "2";
					break;
				case ADBBSchemaTypes.ADBB3:
					title += "3";
					break;
				case ADBBSchemaTypes.ADBB4:
					title += "4";
					break;
				case ADBBSchemaTypes.ADBB5:
					title += "5";
					break;
				case ADBBSchemaTypes.ADBB6:
					title += "6";
					break;
				// An undefined type leaves the title as plain "ADBB" rather than failing.
				default:
					break;
			}

			// A set not-filled-in reason takes priority and returns early. Answers and the score
			// are left out of the note even if some were recorded, and the title carries no score
			// band.
			if (obj.SummarizeNoFillIn.HasValue)
			{
				cnb.AddTitle(title, obj.Visitationsdato);

				var reason = "Det kan ikke lade sig gøre at lave ADBB på grund af";
				switch (obj.SummarizeNoFillIn.Value)
				{
					case SummarizeNoFillInReasons.ChildSleeping:
						cnb.AddSectionSimpleSameLine(reason, "Barnet sover");
						break;
					case SummarizeNoFillInReasons.ChildTired:
						cnb.AddSectionSimpleSameLine(reason, "Barnet er urolig/træt");
						break;
					case SummarizeNoFillInReasons.DoNotWant:
						cnb.AddSectionSimpleSameLine(reason, "Mor/far ønsker ikke ADBB");
						break;
					case SummarizeNoFillInReasons.Other:
						// Only the Other reason uses free text; the other three reasons print
						// fixed text.
						cnb.AddSectionSimpleSameLine(reason, obj.ADBBSummarizeOtherText);
						break;
					default:
						break;
				}
				// Referral text is added in both branches, but only when it is non-empty.
				if (!string.IsNullOrEmpty(obj.ADBBSummarizeReferredText))
				{
					cnb.AddSectionSimpleSameLine("Henvist", obj.ADBBSummarizeReferredText);
				}
				return cnb.ToString();
			}
			
			// The score band is added to the title only when at least one question was answered,
			// since TotalScore is null otherwise.
			if (obj.TotalScore.HasValue)
			{
				string totalScoreText;
				// Bands: 0 to 4 is the lowest, 5 to 10 the middle, 11 and up the highest. Example:
				// answers scoring 2, 2 and 1 total 5, which falls in the middle band.
				if (obj.TotalScore.Value <= 4)
				{
					totalScoreText = "Ingen tilbagetrækning";
				}
				else if (obj.TotalScore.Value >= 5 && obj.TotalScore.Value <= 10)
				{
					totalScoreText = "Nogen tilbagetrækning";
				}
				else
				{
					totalScoreText = "Tydelig tilbagetrækning";
				}
				cnb.AddTitle(title, obj.Visitationsdato, totalScoreText);
			} else
			{
				cnb.AddTitle(title, obj.Visitationsdato);
			}

			// The eight questions are written in this fixed order, which sets the note's layout;
			// unanswered questions are skipped, so they leave no line.
			ResolveAswerElements(cnb, "Ansigtsudtryk", obj.FacialExpression);
			ResolveAswerElements(cnb, "Øjenkontakt", obj.EyeContact);
			ResolveAswerElements(cnb, "Generelt aktivitetsniveau", obj.GeneralActivityLevel);
			ResolveAswerElements(cnb, "Selvstimulerende adfærd", obj.SelfStimulatingBehavior);
			ResolveAswerElements(cnb, "Vokalisering", obj.Vocalization);
			ResolveAswerElements(cnb, "Reaktionstid i forhold til stimulation", obj.ReactionTimeRegardingStimulation);
			ResolveAswerElements(cnb, "Relation", obj.Relation);
			ResolveAswerElements(cnb, "Opmærsomhedsinitiering og fastholdelse", obj.AttentionInitiationAndFixation);

			// Referral text always comes after the answers.
			if (!string.IsNullOrEmpty(obj.ADBBSummarizeReferredText))
			{
				cnb.AddSectionSimpleSameLine("Henvist", obj.ADBBSummarizeReferredText);
			}

			return cnb.ToString();
		}

		/// <summary>
		/// Adds a labelled line only for an answered question, so a null answer adds nothing.
		/// </summary>
		private void ResolveAswerElements(ContinuationNoteBuilder cnb, string s, Answers? answer)
		{
			if (answer.HasValue)
			{
				cnb.AddSectionSimpleSameLine(s, ResolveAnswerText(answer.Value));
			}
		}

		/// <summary>
		/// Maps each of the five answers to its display text. The empty-string default is reached
		/// only for values outside the named members.
		/// </summary>
		private string ResolveAnswerText(Answers answer)
		{
			switch (answer)
			{
				case Answers.Normal:
					return "Helt normal";
				case Answers.ABitOddBehavior:
					return "En smule usædvanlig adfærd, men sikker på det";
				case Answers.OddBehavior:
					return "Tydelig usædvanlig adfærd";
				case Answers.VeryOddBehavior:
					return "Meget tydelig usædvanlig adfærd";
				case Answers.MassiveOddBehavior:
					return "Massiv åbenlys usædvanlig adfærd hele tiden";
				default:
					return "";
			}
		}
	}
}
