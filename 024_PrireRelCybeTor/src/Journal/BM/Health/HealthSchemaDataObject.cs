/*
 * Holds one health schema result as typed properties and converts between those properties and the
 * sub-results of a journal result, each keyed by an element code. setFromResult reads the
 * sub-results, sorts them, resets every HealthAnswer property to NONE and then sets each property
 * whose element code appears. PrepareForSave goes the other way and adds one value through
 * addValue for each property that holds something; it may run only once per instance, which
 * dataPreparedForSave enforces. Yes/no/don't-know answers are stored as answer codes and
 * translated by a pair of private mapping methods, nullable flags as binary values, and notes as
 * plain strings. A symbol list read once into static fields backs HealthanswersRange.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PrireRel.CybeTor.Journal.BM.Model;
using PrireRel.Journal;
using PrireRel.Journal.ArcheTypes;
using PrireRel.CybeTor.Data;

namespace PrireRel.CybeTor.Journal.BM.Health
{
	/// <summary>
	/// Business entity: Health schema values.
	/// </summary>
	public class HealthSchemaDataObject : ResultItem
	{
		/// <summary>
		/// Public result type code for this schema. The methods below match on the element codes
		/// and never read this constant.
		/// </summary>
		public const string RESULT_TYPE = "TMTDA";
		// hidden flag to ensure only one save
		private Boolean dataPreparedForSave = false;

		// string constants for startpage element matching
		private const string ELEM_HEALTH_HEARTCONDITION = "TMTDAA001";
		/// <summary>
		/// Most answer elements have a companion _NOTE element with its own code. setFromResult and
		/// PrepareForSave handle the answer and its note as separate values, so either can be
		/// present without the other. Tooth insurance, the feeding and dummy elements, and the
		/// finger and teeth elements have no note partner.
		/// </summary>
		private const string ELEM_HEALTH_HEARTCONDITION_NOTE = "TMTDAA018";
		private const string ELEM_HEALTH_DIABETES = "TMTDAA002";
		private const string ELEM_HEALTH_DIABETES_NOTE = "TMTDAA019";
		private const string ELEM_HEALTH_EPIPELSY = "TMTDAA003";
		private const string ELEM_HEALTH_EPIPELSY_NOTE = "TMTDAA020";
		private const string ELEM_HEALTH_HEPATITIS = "TMTDAA004";
		private const string ELEM_HEALTH_HEPATITIS_NOTE = "TMTDAA021";
		private const string ELEM_HEALTH_PENNICILLIN_INTOLLERANCE = "TMTDAA005";
		private const string ELEM_HEALTH_PENNICILLIN_INTOLLERANCE_NOTE = "TMTDAA022";
		private const string ELEM_HEALTH_ALLERGIES = "TMTDAA006";
		private const string ELEM_HEALTH_ALLERGIES_NOTE = "TMTDAA023";
		private const string ELEM_HEALTH_OTHER_ALLERGIES = "TMTDAA007";
		private const string ELEM_HEALTH_OTHER_ALLERGIES_NOTE = "TMTDAA024";
		private const string ELEM_HEALTH_LONG_TERM_BLEEDING = "TMTDAA008";
		private const string ELEM_HEALTH_LONG_TERM_BLEEDING_NOTE = "TMTDAA025";
		private const string ELEM_HEALTH_RADIOATION_TREATMENT_HEAD_NECK = "TMTDAA009";
		private const string ELEM_HEALTH_RADIOATION_TREATMENT_HEAD_NECK_NOTE = "TMTDAA027";
		private const string ELEM_HEALTH_TRAUMA_HEAD_NECK = "TMTDAA010";
		private const string ELEM_HEALTH_TRAUMA_HEAD_NECK_NOTE = "TMTDAA028";
		private const string ELEM_HEALTH_SERIOUS_ILLNESS = "TMTDAA011";
		private const string ELEM_HEALTH_SERIOUS_ILLNESS_NOTE = "TMTDAA029";
		private const string ELEM_HEALTH_USING_MEDICATION = "TMTDAA012";
		private const string ELEM_HEALTH_USING_MEDICATION_NOTE = "TMTDAA030";
		private const string ELEM_HEALTH_DENTAL_DEFICIENCIES_DISPOSED = "TMTDAA013";
		private const string ELEM_HEALTH_DENTAL_DEFICIENCIES_DISPOSED_NOTE = "TMTDAA031";
		private const string ELEM_HEALTH_TOOTH_INSURANCE = "TMTDAA014";
		/// <summary>
		/// Unlike the other yes/no questions, this element maps to a bool? rather than a
		/// HealthAnswer. setFromResult accepts it either as an answer code or as a binary value.
		/// </summary>
		private const string ELEM_HEALTH_JOURNAL_FORWARDING_ALLOWED = "TMTDAA015";
		private const string ELEM_HEALTH_JOURNAL_FORWARDING_ALLOWED_NOTE = "TMTDAA032";
		private const string ELEM_HEALTH_VACCINATION = "TMTDAA034";
		private const string ELEM_HEALTH_VACCINATION_NOTE = "TMTDAA035";
		private const string ELEM_HEALTH_BREAST_FEED_ONE_YEAR = "TMTDAA036";
		private const string ELEM_HEALTH_BREAST_FEED = "TMTDAA037";
		private const string ELEM_HEALTH_BREAST_FEED_AT_NIGHT = "TMTDAA038";
		private const string ELEM_HEALTH_FEEDING_BOOTLE_ONE_YEAR = "TMTDAA039";
		private const string ELEM_HEALTH_FEEDING_BOOTLE = "TMTDAA040";
		private const string ELEM_HEALTH_FEEDING_BOOTLE_NIGHT = "TMTDAA041";
		private const string ELEM_HEALTH_DUMMY = "TMTDAA042";
		private const string ELEM_HEALTH_DUMMY_HOW_LONG = "TMTDAA043";
		private const string ELEM_HEALTH_DUMMY_DIPPED_IN = "TMTDAA044";
		private const string ELEM_HEALTH_SUCKS_FINGER = "TMTDAA045";
		private const string ELEM_HEALTH_SUCKS_FINGER_HOW_LONG = "TMTDAA046";
		private const string ELEM_HEALTH_BRUST_TEETH = "TMTDAA047";
		private const string ELEM_HEALTH_UPPER_AIRWAYS = "TMTDAA048";
		private const string ELEM_HEALTH_MENTAL_ILLNESS = "TMTDAA049";
		private const string ELEM_HEALTH_UPPER_AIRWAYS_NOTE = "TMTDAA050";
		private const string ELEM_HEALTH_MENTAL_ILLNESS_NOTE = "TMTDAA051";
		/// <summary>
		/// Free-text note for the whole schema. It is separate from the per-question _NOTE
		/// elements.
		/// </summary>
		private const string ELEM_HEALTH_NOTES = "TMTDAA016"; // SKSnote
		/// <summary>
		/// These three are answer values, not element keys. They appear as the string value of an
		/// answer element, and GetHealthAnswerFromSKSResult and GetSKSCodeFromHealthAnswer
		/// translate between them and HealthAnswer. Changing one of them breaks reading of values
		/// already stored with the old code.
		/// </summary>
		private const string ELEM_HEALTH_ANSWER_YES = "TMTDABA001";
		private const string ELEM_HEALTH_ANSWER_NO = "TMTDABA002";
		private const string ELEM_HEALTH_ANSWER_DONTKNOW = "TMTDABA003";

		// Datafields


		private HealthAnswer heartcondition;
		/// <summary>
		/// Free text belonging to the matching answer. Null means nothing to save, so
		/// PrepareForSave skips it. An empty string is not null and is still written.
		/// </summary>
		private string heartconditionNote;

		private HealthAnswer diabetes;
		private string diabetesNote;

		private HealthAnswer epipelsy;
		private string epipelsyNote;

		private HealthAnswer hepatitis;
		private string hepatitisNote;

		private HealthAnswer pennicillinIntollerance;
		private string pennicillinIntolleranceNote;

		private HealthAnswer allergies;
		private string allergiesNote;

		private HealthAnswer otherAllergies;
		private string otherAllergiesNote;

		private HealthAnswer longTermBleeding;
		private string longTermBleedingNote;

		private HealthAnswer radioationTreatmentHeadNeck;
		private string radioationTreatmentHeadNeckNote;

		private HealthAnswer traumaHeadNeck;
		private string traumaHeadNeckNote;

		private HealthAnswer seriousIllness;
		private string seriousIllnessNote;

		private HealthAnswer usingMedication;
		private string usingMedicationNote;

		private HealthAnswer dentalDeficienciesDisposed;
		private string dentalDeficienciesDisposedNote;

		/// <summary>
		/// Null means unanswered, and PrepareForSave then writes nothing. True or false is written
		/// as a binary value, however the value was read in.
		/// </summary>
		private bool? toothInsurance = null;

		private HealthAnswer journalForwardingAllowed;
		private string journalForwardingAllowedNote;

		private HealthAnswer vaccination;
		private string vaccinationNote;

		/// <summary>
		/// The feeding, dummy and finger flags below share one rule. Null means unanswered and is
		/// skipped on save, while true or false is saved as a binary element.
		/// </summary>
		private bool? breastFeedOneYear = null;

		private bool? breastFeed = null;

		private bool? breastFeedAtNight = null;

		private bool? bottleOneYear = null;

		private bool? bottle = null;

		private bool? bottleAtNight = null;

		private bool? dummy = null;

		/// <summary>
		/// Free text paired with the dummy flag. It is saved whenever it is non-null, whatever
		/// Dummy holds.
		/// </summary>
		private string dummyHowLong;

		private string dummyDippedIn;

		private bool? sucksFinger = null;

		private string sucksFingerHowLong;

		private string brustTeeth;

		private HealthAnswer upperAirways;
		private string upperAirwaysNote;

		private HealthAnswer mentalIllness;
		private string mentalIllnessNote;

		/// <summary>
		/// Schema-wide note, read from and written to ELEM_HEALTH_NOTES.
		/// </summary>
		private string notes;

		/// <summary>
		/// Heartcondition Field
		/// </summary>
		public HealthAnswer Heartcondition { get => heartcondition; set => heartcondition = value; }

		/// <summary>
		/// HeartconditionNote Field
		/// </summary>
		public string HeartconditionNote { get => heartconditionNote; set => heartconditionNote = value; }

		/// <summary>
		/// Diabetes Field
		/// </summary>
		public HealthAnswer Diabetes { get => diabetes; set => diabetes = value; }

		/// <summary>
		/// DiabetesNote Field
		/// </summary>
		public string DiabetesNote { get => diabetesNote; set => diabetesNote = value; }

		/// <summary>
		/// Epipelsy Field
		/// </summary>
		public HealthAnswer Epipelsy { get => epipelsy; set => epipelsy = value; }

		/// <summary>
		/// EpipelsyNote Field
		/// </summary>
		public string EpipelsyNote { get => epipelsyNote; set => epipelsyNote = value; }

		/// <summary>
		/// Hepatitis Field
		/// </summary>
		public HealthAnswer Hepatitis { get => hepatitis; set => hepatitis = value; }

		/// <summary>
		/// HepatitisNote Field
		/// </summary>
		public string HepatitisNote { get => hepatitisNote; set => hepatitisNote = value; }

		/// <summary>
		/// PennicillinIntollerance Field
		/// </summary>
		public HealthAnswer PennicillinIntollerance { get => pennicillinIntollerance; set => pennicillinIntollerance = value; }

		/// <summary>
		/// PennicillinIntolleranceNote Field
		/// </summary>
		public string PennicillinIntolleranceNote { get => pennicillinIntolleranceNote; set => pennicillinIntolleranceNote = value; }

		/// <summary>
		/// Allergies Field
		/// </summary>
		public HealthAnswer Allergies { get => allergies; set => allergies = value; }

		/// <summary>
		/// AllergiesNote Field
		/// </summary>
		public string AllergiesNote { get => allergiesNote; set => allergiesNote = value; }

		/// <summary>
		/// OtherAllergies Field
		/// </summary>
		public HealthAnswer OtherAllergies { get => otherAllergies; set => otherAllergies = value; }

		/// <summary>
		/// OtherAllergiesNote Field
		/// </summary>
		public string OtherAllergiesNote { get => otherAllergiesNote; set => otherAllergiesNote = value; }

		/// <summary>
		/// LongTermBleeding Field
		/// </summary>
		public HealthAnswer LongTermBleeding { get => longTermBleeding; set => longTermBleeding = value; }

		/// <summary>
		/// LongTermBleedingNote Field
		/// </summary>
		public string LongTermBleedingNote { get => longTermBleedingNote; set => longTermBleedingNote = value; }

		/// <summary>
		/// RadioationTreatmentHeadNeck Field
		/// </summary>
		public HealthAnswer RadioationTreatmentHeadNeck { get => radioationTreatmentHeadNeck; set => radioationTreatmentHeadNeck = value; }

		/// <summary>
		/// RadioationTreatmentHeadNeckNote Field
		/// </summary>
		public string RadioationTreatmentHeadNeckNote { get => radioationTreatmentHeadNeckNote; set => radioationTreatmentHeadNeckNote = value; }

		/// <summary>
		/// TraumaHeadNeck Field
		/// </summary>
		public HealthAnswer TraumaHeadNeck { get => traumaHeadNeck; set => traumaHeadNeck = value; }

		/// <summary>
		/// TraumaHeadNeckNote Field
		/// </summary>
		public string TraumaHeadNeckNote { get => traumaHeadNeckNote; set => traumaHeadNeckNote = value; }

		/// <summary>
		/// SeriousIllness Field
		/// </summary>
		public HealthAnswer SeriousIllness { get => seriousIllness; set => seriousIllness = value; }

		/// <summary>
		/// SeriousIllnessNote Field
		/// </summary>
		public string SeriousIllnessNote { get => seriousIllnessNote; set => seriousIllnessNote = value; }

		/// <summary>
		/// UsingMedication Field
		/// </summary>
		public HealthAnswer UsingMedication { get => usingMedication; set => usingMedication = value; }

		/// <summary>
		/// UsingMedicationNote Field
		/// </summary>
		public string UsingMedicationNote { get => usingMedicationNote; set => usingMedicationNote = value; }

		/// <summary>
		/// DentalDeficienciesDisposed Field
		/// </summary>
		public HealthAnswer DentalDeficienciesDisposed { get => dentalDeficienciesDisposed; set => dentalDeficienciesDisposed = value; }

		/// <summary>
		/// DentalDeficienciesDisposedNote Field
		/// </summary>
		public string DentalDeficienciesDisposedNote { get => dentalDeficienciesDisposedNote; set => dentalDeficienciesDisposedNote = value; }

		/// <summary>
		/// ToothInsurance Field
		/// </summary>
		public bool? ToothInsurance { get => toothInsurance; set => toothInsurance = value; }

		/// <summary>
		/// JournalForwardingAllowed Field
		/// </summary>
		public HealthAnswer JournalForwardingAllowed { get => journalForwardingAllowed; set => journalForwardingAllowed = value; }

		/// <summary>
		/// MentalIllness Field
		/// </summary>
		public HealthAnswer MentalIllness { get => mentalIllness; set => mentalIllness = value; }

		/// <summary>
		/// MentalIllnessNote Field
		/// </summary>
		public string MentalIllnessNote { get => mentalIllnessNote; set => mentalIllnessNote = value; }

		/// <summary>
		/// UpperAirways Field
		/// </summary>
		public HealthAnswer UpperAirways { get => upperAirways; set => upperAirways = value; }

		/// <summary>
		/// UpperAirwaysNote Field
		/// </summary>
		public string UpperAirwaysNote { get => upperAirwaysNote; set => upperAirwaysNote = value; }

		/// <summary>
		/// JournalForwardingAllowedNote Field
		/// </summary>
		public string JournalForwardingAllowedNote { get => journalForwardingAllowedNote; set => journalForwardingAllowedNote = value; }

		/// <summary>
		/// Vaccination Field
		/// </summary>
		public HealthAnswer Vaccination { get => vaccination; set => vaccination = value; }

		/// <summary>
		/// VaccinationNote Field
		/// </summary>
		public string VaccinationNote { get => vaccinationNote; set => vaccinationNote = value; }

		/// <summary>
		/// BreastFeedOneYear Field
		/// </summary>
		public bool? BreastFeedOneYear { get => breastFeedOneYear; set => breastFeedOneYear = value; }

		/// <summary>
		/// BreastFeed Field
		/// </summary>
		public bool? BreastFeed { get => breastFeed; set => breastFeed = value; }

		/// <summary>
		/// BreastFeedAtNight Field
		/// </summary>
		public bool? BreastFeedAtNight { get => breastFeedAtNight; set => breastFeedAtNight = value; }

		/// <summary>
		/// Notes Field
		/// </summary>
		public string Notes { get => notes; set => notes = value; }

		/// <summary>
		/// BottleOneYear Field
		/// </summary>
		public bool? BottleOneYear { get => bottleOneYear; set => bottleOneYear = value; }

		/// <summary>
		/// Bottle Field
		/// </summary>
		public bool? Bottle { get => bottle; set => bottle = value; }

		/// <summary>
		/// BottleAtNight Field
		/// </summary>
		public bool? BottleAtNight { get => bottleAtNight; set => bottleAtNight = value; }

		/// <summary>
		/// Dummy Field
		/// </summary>
		public bool? Dummy { get => dummy; set => dummy = value; }

		/// <summary>
		/// DummyHowLong Field
		/// </summary>
		public string DummyHowLong { get => dummyHowLong; set => dummyHowLong = value; }

		/// <summary>
		/// DummyDippedIn Field
		/// </summary>
		public string DummyDippedIn { get => dummyDippedIn; set => dummyDippedIn = value; }

		/// <summary>
		/// SucksFinger Field
		/// </summary>
		public bool? SucksFinger { get => sucksFinger; set => sucksFinger = value; }

		/// <summary>
		/// SucksFingerHowLong Field
		/// </summary>
		public string SucksFingerHowLong { get => sucksFingerHowLong; set => sucksFingerHowLong = value; }

		/// <summary>
		/// BrustTeeth Field
		/// </summary>
		public string BrustTeeth { get => brustTeeth; set => brustTeeth = value; }







		/// <summary>
		/// Static field initializers run in textual order, so jem has to be declared before
		/// alSKSResultRanges. Otherwise the GetSymbolList call would run while jem is still null.
		/// </summary>
		private static JournalEntryManager jem = DataManagerFactory.JournalEntryDataManager;
		/// <summary>
		/// The symbol list is fetched once, when the type is first used, and is then shared by
		/// every instance and by every read of HealthanswersRange.
		/// </summary>
		private static JournalSymbolObject[] alSKSResultRanges = jem.GetSymbolList("TMTAA25");
		/// <summary>
		/// Key used to cut the sub-section out of the cached symbol list in HealthanswersRange.
		/// </summary>
		private const string OUTCOME_HEALTHFACTS = "TMTDFBB";

		/// <summary>
		/// Return the range for HealthAnswer SKS symbols. Value can be used with groupBox.RefreshGroup.
		/// </summary>
		public static JournalSymbolObject[] HealthanswersRange
		{
			// The sub-section is computed again on each read from the cached static list. The
			// result itself is not stored.
			get
			{
				return jem.GetSymbolSubSection(alSKSResultRanges, OUTCOME_HEALTHFACTS, false);
			}
		}

		/// <summary>
		/// sets instance values from a result of type TMTDA.
		/// This will automatically clear the current health answers of the object.
		/// </summary>
		public void setFromResult()
		{
			// The return value is thrown away, so the call is made only for its effect. It has to
			// stay ahead of the read of SubResults below, so that the effect happens first.
			getIntValue("force refresh (dummy string)");
			// list of result values
			List<JournalInterventionResultObject> lstValues = JournalInterventionResult.SubResults;
			// need to sort the subresults to make sure we have the order of status -> interventions
			lstValues.Sort(new InterventionResultSorter());

			// The reset runs before the loop, so any answer element missing from the result ends
			// up as NONE rather than keeping an older value. Notes, free-text strings and bool?
			// flags are not reset here and keep their current values unless the result contains
			// their element.
			ClearAllElements();

			// Each sub-result is matched on its ResultType. Codes not listed below are ignored
			// because the switch has no default. If the same code appears twice, the later one in
			// sorted order overwrites the earlier one.
			foreach (JournalInterventionResultObject result in lstValues)
			{
				switch (result.ResultType)
				{
					// Answer elements pass their string value through
					// GetHealthAnswerFromSKSResult. A value equal to ELEM_HEALTH_ANSWER_YES
					// becomes YES, and any unrecognised string, including null, becomes NONE.
					case ELEM_HEALTH_HEARTCONDITION:
						this.Heartcondition = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_DIABETES:
						this.Diabetes = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_EPIPELSY:
						this.Epipelsy = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_HEPATITIS:
						this.Hepatitis = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_PENNICILLIN_INTOLLERANCE:
						this.PennicillinIntollerance = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_ALLERGIES:
						this.Allergies = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_OTHER_ALLERGIES:
						this.OtherAllergies = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_LONG_TERM_BLEEDING:
						this.LongTermBleeding = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_RADIOATION_TREATMENT_HEAD_NECK:
						this.RadioationTreatmentHeadNeck = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_TRAUMA_HEAD_NECK:
						this.TraumaHeadNeck = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_SERIOUS_ILLNESS:
						this.SeriousIllness = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_USING_MEDICATION:
						this.UsingMedication = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_DENTAL_DEFICIENCIES_DISPOSED:
						this.DentalDeficienciesDisposed = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					// Tooth insurance can arrive in either of two encodings, so the decoded answer
					// decides how the value is read.
					case ELEM_HEALTH_TOOTH_INSURANCE:
						// String could be either HealthAnswer or boolean.
						// Which one to use depends on GetHealthAnswerFromSKSResult result
						var hi = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						// NONE means the string was not one of the three answer codes, so the same
						// sub-result is read again as a binary value.
						if (hi == HealthAnswer.NONE)
						{
							this.ToothInsurance = new BinarySimple(result).BinaryValue;
						}
						else
						{
							// Only YES gives true. NO and DONTKOW both give false. For example, a
							// stored ELEM_HEALTH_ANSWER_DONTKNOW loads as false and is later saved
							// back as a binary false.
							this.ToothInsurance = (hi == HealthAnswer.YES) ? true : false;
						}
						break;
					case ELEM_HEALTH_JOURNAL_FORWARDING_ALLOWED:
						this.JournalForwardingAllowed = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;


					// Stored exactly as read. A null value here leaves Notes null, and
					// PrepareForSave then skips it.
					case ELEM_HEALTH_NOTES:
						Notes = new StrSimple(result).StringValue;
						break;

					// Each note case copies the raw string into the property that matches its
					// answer.
					case ELEM_HEALTH_HEARTCONDITION_NOTE:
						HeartconditionNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_DIABETES_NOTE:
						DiabetesNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_EPIPELSY_NOTE:
						EpipelsyNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_HEPATITIS_NOTE:
						HepatitisNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_PENNICILLIN_INTOLLERANCE_NOTE:
						PennicillinIntolleranceNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_ALLERGIES_NOTE:
						AllergiesNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_OTHER_ALLERGIES_NOTE:
						OtherAllergiesNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_LONG_TERM_BLEEDING_NOTE:
						LongTermBleedingNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_RADIOATION_TREATMENT_HEAD_NECK_NOTE:
						RadioationTreatmentHeadNeckNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_TRAUMA_HEAD_NECK_NOTE:
						TraumaHeadNeckNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_SERIOUS_ILLNESS_NOTE:
						SeriousIllnessNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_USING_MEDICATION_NOTE:
						UsingMedicationNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_DENTAL_DEFICIENCIES_DISPOSED_NOTE:
						DentalDeficienciesDisposedNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_JOURNAL_FORWARDING_ALLOWED_NOTE:
						JournalForwardingAllowedNote = new StrSimple(result).StringValue;
						break;
					// Vaccination and its note are matched here, after the other note cases rather
					// than next to the other answers. Case order in a switch has no effect on
					// which branch runs.
					case ELEM_HEALTH_VACCINATION:
						Vaccination = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_VACCINATION_NOTE:
						VaccinationNote = new StrSimple(result).StringValue;
						break;
					// Binary elements go straight into their bool? property. A feeding, dummy or
					// finger flag becomes non-null only when its element is present.
					case ELEM_HEALTH_BREAST_FEED_ONE_YEAR:
						BreastFeedOneYear = new BinarySimple(result).BinaryValue;
						break;
					case ELEM_HEALTH_BREAST_FEED:
						BreastFeed = new BinarySimple(result).BinaryValue;
						break;
					case ELEM_HEALTH_BREAST_FEED_AT_NIGHT:
						BreastFeedAtNight = new BinarySimple(result).BinaryValue;
						break;
					case ELEM_HEALTH_FEEDING_BOOTLE_ONE_YEAR:
						BottleOneYear = new BinarySimple(result).BinaryValue;
						break;
					case ELEM_HEALTH_FEEDING_BOOTLE:
						Bottle = new BinarySimple(result).BinaryValue;
						break;
					case ELEM_HEALTH_FEEDING_BOOTLE_NIGHT:
						BottleAtNight = new BinarySimple(result).BinaryValue;
						break;
					case ELEM_HEALTH_DUMMY:
						Dummy = new BinarySimple(result).BinaryValue;
						break;
					// The how-long and dipped-in values are free text and do not depend on whether
					// the Dummy element was present.
					case ELEM_HEALTH_DUMMY_HOW_LONG:
						DummyHowLong = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_DUMMY_DIPPED_IN:
						DummyDippedIn = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_SUCKS_FINGER:
						SucksFinger = new BinarySimple(result).BinaryValue;
						break;
					case ELEM_HEALTH_SUCKS_FINGER_HOW_LONG:
						SucksFingerHowLong = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_BRUST_TEETH:
						BrustTeeth = new StrSimple(result).StringValue;
						break;
					// Upper airways and mental illness follow the same pattern as the other
					// answers. Each answer and its note are read from separate elements.
					case ELEM_HEALTH_UPPER_AIRWAYS:
						this.UpperAirways = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_UPPER_AIRWAYS_NOTE:
						UpperAirwaysNote = new StrSimple(result).StringValue;
						break;
					case ELEM_HEALTH_MENTAL_ILLNESS:
						this.MentalIllness = GetHealthAnswerFromSKSResult(new StrSimple(result).StringValue);
						break;
					case ELEM_HEALTH_MENTAL_ILLNESS_NOTE:
						MentalIllnessNote = new StrSimple(result).StringValue;
						break;
				}
			}
		}
		/// <summary>
		/// reset all health answer members to HealthAnswer.NONE
		/// </summary>
		private void ClearAllElements()
		{
			// Sets every HealthAnswer property to NONE. Notes, free-text fields and bool? fields
			// are left unchanged. This method is called only from setFromResult, before its loop.
			this.Heartcondition = HealthAnswer.NONE;
			this.Diabetes = HealthAnswer.NONE;
			this.Epipelsy = HealthAnswer.NONE;
			this.Hepatitis = HealthAnswer.NONE;
			this.PennicillinIntollerance = HealthAnswer.NONE;
			this.Allergies = HealthAnswer.NONE;
			this.OtherAllergies = HealthAnswer.NONE;
			this.LongTermBleeding = HealthAnswer.NONE;
			this.RadioationTreatmentHeadNeck = HealthAnswer.NONE;
			this.TraumaHeadNeck = HealthAnswer.NONE;
			this.SeriousIllness = HealthAnswer.NONE;
			this.UsingMedication = HealthAnswer.NONE;
			this.DentalDeficienciesDisposed = HealthAnswer.NONE;
			this.JournalForwardingAllowed = HealthAnswer.NONE;
			this.Vaccination = HealthAnswer.NONE;
			this.UpperAirways = HealthAnswer.NONE;
			this.MentalIllness = HealthAnswer.NONE;

		}
		/// <summary>
		/// Converts sks code of result into enum value.
		/// </summary>
		/// <param name="result"></param>
		/// <returns></returns>
		private HealthAnswer GetHealthAnswerFromSKSResult(string result)
		{
			// A C# switch on a string matches exact, case-sensitive values, and a null string
			// falls through to default. Null input therefore gives NONE.
			switch (result)
			{
				case ELEM_HEALTH_ANSWER_YES:
					return HealthAnswer.YES;
				case ELEM_HEALTH_ANSWER_NO:
					return HealthAnswer.NO;
				case ELEM_HEALTH_ANSWER_DONTKNOW:
					return HealthAnswer.DONTKOW;
				default:
					return HealthAnswer.NONE;
			}
		}

		/// <summary>
		/// Converts HealthAnswer enum value into a sks code for saving.
		/// </summary>
		/// <param name="prop"></param>
		/// <returns></returns>
		private string GetSKSCodeFromHealthAnswer(HealthAnswer prop)
		{
			// The reverse of GetHealthAnswerFromSKSResult for the three real answers. For example,
			// NO maps to ELEM_HEALTH_ANSWER_NO, which loads back as NO.
			switch (prop)
			{
				case HealthAnswer.YES:
					return ELEM_HEALTH_ANSWER_YES;
				case HealthAnswer.NO:
					return ELEM_HEALTH_ANSWER_NO;
				case HealthAnswer.DONTKOW:
					return ELEM_HEALTH_ANSWER_DONTKNOW;
				// Each call in PrepareForSave checks for NONE first, so this branch is not reached
				// from there.
				case HealthAnswer.NONE:
					// Standard behaviour for HealtAnswer.None. No result value should be saved.
					return null;
				// Catches enum values outside the listed members, which a cast integer can
				// produce. Like NONE, they map to null.
				default:
					return null;
			}
		}

		/// <summary>
		/// Converts instance values into result values. Only executable once.
		/// </summary>
		new public void PrepareForSave()
		{
			// A second call on the same instance throws before anything is added, so the values
			// from the first call are not added twice.
			if (dataPreparedForSave)
			{
				throw new NotSupportedException("The health schema results can only be saved one time per schema being filled. Resolution: Create new Health schema and save the values to the newly created schema.");
			}

			// Every answer follows the same pattern: NONE is skipped, and any other value is saved
			// as its answer code under its own element code. For example, Diabetes set to YES adds
			// element ELEM_HEALTH_DIABETES with value ELEM_HEALTH_ANSWER_YES.
			if (Heartcondition != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_HEARTCONDITION, GetSKSCodeFromHealthAnswer(Heartcondition)).Result);
			}
			if (Diabetes != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_DIABETES, GetSKSCodeFromHealthAnswer(Diabetes)).Result);
			}
			if (Epipelsy != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_EPIPELSY, GetSKSCodeFromHealthAnswer(Epipelsy)).Result);
			}
			if (Hepatitis != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_HEPATITIS, GetSKSCodeFromHealthAnswer(Hepatitis)).Result);
			}
			if (PennicillinIntollerance != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_PENNICILLIN_INTOLLERANCE, GetSKSCodeFromHealthAnswer(PennicillinIntollerance)).Result);
			}
			if (Allergies != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_ALLERGIES, GetSKSCodeFromHealthAnswer(Allergies)).Result);
			}
			if (OtherAllergies != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_OTHER_ALLERGIES, GetSKSCodeFromHealthAnswer(OtherAllergies)).Result);
			}
			if (LongTermBleeding != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_LONG_TERM_BLEEDING, GetSKSCodeFromHealthAnswer(LongTermBleeding)).Result);
			}
			if (RadioationTreatmentHeadNeck != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_RADIOATION_TREATMENT_HEAD_NECK, GetSKSCodeFromHealthAnswer(RadioationTreatmentHeadNeck)).Result);
			}
			if (TraumaHeadNeck != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_TRAUMA_HEAD_NECK, GetSKSCodeFromHealthAnswer(TraumaHeadNeck)).Result);
			}
			if (SeriousIllness != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_SERIOUS_ILLNESS, GetSKSCodeFromHealthAnswer(SeriousIllness)).Result);
			}
			if (UsingMedication != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_USING_MEDICATION, GetSKSCodeFromHealthAnswer(UsingMedication)).Result);
			}
			if (DentalDeficienciesDisposed != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_DENTAL_DEFICIENCIES_DISPOSED, GetSKSCodeFromHealthAnswer(DentalDeficienciesDisposed)).Result);
			}
			// The cast is safe only because of the null check. Whichever encoding setFromResult
			// read, tooth insurance is always written back as a binary value.
			if (ToothInsurance != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_TOOTH_INSURANCE, (bool)ToothInsurance).Result);
			}
			// The checks use != null, so an empty string is still saved as an element and only
			// null is skipped.
			if (Notes != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_NOTES, Notes).Result);
			}
			if (JournalForwardingAllowed != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_JOURNAL_FORWARDING_ALLOWED, GetSKSCodeFromHealthAnswer(JournalForwardingAllowed)).Result);
			}
			// The note blocks are independent of their answers. A note is saved even when its
			// answer is NONE, and an answer is saved without a note.
			if (HeartconditionNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_HEARTCONDITION_NOTE, HeartconditionNote).Result);
			}
			if (DiabetesNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_DIABETES_NOTE, DiabetesNote).Result);
			}
			if (EpipelsyNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_EPIPELSY_NOTE, EpipelsyNote).Result);
			}
			if (HepatitisNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_HEPATITIS_NOTE, HepatitisNote).Result);
			}
			if (PennicillinIntolleranceNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_PENNICILLIN_INTOLLERANCE_NOTE, PennicillinIntolleranceNote).Result);
			}
			if (AllergiesNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_ALLERGIES_NOTE, AllergiesNote).Result);
			}
			if (OtherAllergiesNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_OTHER_ALLERGIES_NOTE, OtherAllergiesNote).Result);
			}
			if (LongTermBleedingNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_LONG_TERM_BLEEDING_NOTE, LongTermBleedingNote).Result);
			}
			if (RadioationTreatmentHeadNeckNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_RADIOATION_TREATMENT_HEAD_NECK_NOTE, RadioationTreatmentHeadNeckNote).Result);
			}
			if (TraumaHeadNeckNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_TRAUMA_HEAD_NECK_NOTE, TraumaHeadNeckNote).Result);
			}
			if (SeriousIllnessNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_SERIOUS_ILLNESS_NOTE, SeriousIllnessNote).Result);
			}
			if (UsingMedicationNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_USING_MEDICATION_NOTE, UsingMedicationNote).Result);
			}
			if (DentalDeficienciesDisposedNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_DENTAL_DEFICIENCIES_DISPOSED_NOTE, DentalDeficienciesDisposedNote).Result);
			}
			if (JournalForwardingAllowedNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_JOURNAL_FORWARDING_ALLOWED_NOTE, JournalForwardingAllowedNote).Result);
			}
			if (Vaccination != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_VACCINATION, GetSKSCodeFromHealthAnswer(Vaccination)).Result);
			}
			if (VaccinationNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_VACCINATION_NOTE, VaccinationNote).Result);
			}
			// Each nullable flag is cast to bool only inside its null check. A flag left null adds
			// no element.
			if (BreastFeedOneYear != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_BREAST_FEED_ONE_YEAR, (bool)BreastFeedOneYear).Result);
			}
			if (BreastFeed != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_BREAST_FEED, (bool)BreastFeed).Result);
			}
			if (BreastFeedAtNight != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_BREAST_FEED_AT_NIGHT, (bool)BreastFeedAtNight).Result);
			}
			if (BottleOneYear != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_FEEDING_BOOTLE_ONE_YEAR, (bool)BottleOneYear).Result);
			}
			if (Bottle != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_FEEDING_BOOTLE, (bool)Bottle).Result);
			}
			if (BottleAtNight != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_FEEDING_BOOTLE_NIGHT, (bool)BottleAtNight).Result);
			}
			if (Dummy != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_DUMMY, (bool)Dummy).Result);
			}
			// The free-text fields for dummy, finger and teeth are saved whenever they are
			// non-null, whatever the related flags hold.
			if (DummyHowLong != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_DUMMY_HOW_LONG, DummyHowLong).Result);
			}
			if (DummyDippedIn != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_DUMMY_DIPPED_IN, DummyDippedIn).Result);
			}
			if (SucksFinger != null)
			{
				this.addValue(new BinarySimple(ELEM_HEALTH_SUCKS_FINGER, (bool)SucksFinger).Result);
			}
			if (SucksFingerHowLong != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_SUCKS_FINGER_HOW_LONG, SucksFingerHowLong).Result);
			}
			if (BrustTeeth != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_BRUST_TEETH, BrustTeeth).Result);
			}
			// Mental illness and upper airways are added last, after the feeding block. They
			// follow the same answer and note rules as the entries above.
			if (MentalIllness != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_MENTAL_ILLNESS, GetSKSCodeFromHealthAnswer(MentalIllness)).Result);
			}
			if (UpperAirways != HealthAnswer.NONE)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_UPPER_AIRWAYS, GetSKSCodeFromHealthAnswer(UpperAirways)).Result);
			}
			if (UpperAirwaysNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_UPPER_AIRWAYS_NOTE, UpperAirwaysNote).Result);
			}
			if (MentalIllnessNote != null)
			{
				this.addValue(new StrSimple(ELEM_HEALTH_MENTAL_ILLNESS_NOTE, MentalIllnessNote).Result);
			}

			// The flag is set only at the end, after every addValue call above has returned. It is
			// what makes the next call throw.
			dataPreparedForSave = true;
		}
	}

}
