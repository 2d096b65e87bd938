/*
 * Turns one child's pre-school questionnaire into export output for this schema, either as a
 * delimited text line or as a CsvRowData row of named columns. genSchemaLine and genSchemaCsv
 * produce the same sequence: visitation date, CPR, eight partner fields, then 24 follow-up fields,
 * each section built by its own gen method. The text methods keep column positions when input is
 * null by writing separators or generateFalse placeholders. The CSV methods pass null through ?.
 * to the helpers instead. genSchemaHeader adds parent presence, class level and child details
 * loaded by ID, and genBarnetsPerspektiv turns a separate health record into two mood codes.
 */
using log4net;
using NullableTypes;
using System;
using System.Text;
using PrireRel.ObdeRa.Child.BM.PreSchoolHealthSchema;
using PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;

namespace PrireRel.ObdeRa.Export
{
	/// <summary>
	/// Field formatting comes from inherited members (separator and the handle* and generateFalse
	/// helpers), so each gen method here only decides which values go out and in what order.
	/// </summary>
	public class indskolingsarkSchema : ExportSchema
	{

		public string SchemaVersion
		{
			get
			{
				return "1";
			}
		}

		public string SchemaTitel
		{
			get
			{
				return "Indskolingsark";
			}
		}

		/// <summary>
		/// Static, unlike the two properties above, so it can be read without creating a schema
		/// instance.
		/// </summary>
		public static string ObdeRaId
		{
			get
			{
				return "4";
			}
		}

		/// <summary>
		/// The append order here fixes the column order of the exported line; genDato and
		/// genBarnCPR end with the separator themselves, so the parts are joined without extra
		/// delimiters.
		/// </summary>
		public string genSchemaLine(ChildObject c, PreSchoolQuestionDataObject psq)
		{
			var result = new StringBuilder("");
			// Each debug message marks a finished section, so a log cut short shows which section
			// was being built when it failed.
			var log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
			log.Debug("genSchemaLine");
			result.Append(genDato(psq));
			log.Debug("genDato - done");
			result.Append(genBarnCPR(c));
			log.Debug("genBarnCPR - done");
			result.Append(genSamarbejdspartnere(psq));
			log.Debug("genSamarbejdspartnere - done");
			result.Append(genOpfoelgningPaaSpoergeskema(psq));
			log.Debug("genOpfoelgningPaaSpoergeskema - done");
			return result.ToString();
		}

		/// <summary>
		/// Mirrors genSchemaLine column for column, but builds named values; a null psq gives an
		/// empty date and a null c gives a null CPR rather than placeholder fields.
		/// </summary>
		public CsvRowData genSchemaCsv(ChildObject c, PreSchoolQuestionDataObject psq)
		{
			var result = new CsvRowData();

			var log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
			log.Debug("genSchemaLine");
			// The format gives eight digits, day then month then four-digit year, each part
			// zero-padded.
			result.AddValue("Dato", (psq == null ? string.Empty : psq.PreSchoolVisitationDate.ToString("ddMMyyyy")));
			log.Debug("genDato - done");
			result.AddValue("Cpr", c?.Cpr);
			log.Debug("genBarnCPR - done");
			result.AddMultiple(genSamarbejdspartnereCsv(psq));
			log.Debug("genSamarbejdspartnere - done");
			result.AddMultiple(genOpfoelgningPaaSpoergeskemaCsv(psq));
			log.Debug("genOpfoelgningPaaSpoergeskema - done");

			return result;
		}

	public string genSchemaHeader(ChildObject c, PreSchoolQuestionDataObject psq)
		{
			// The child details lookup uses the child's ID as a string and is skipped when c is
			// null; a null cd then becomes a null argument through the ?. calls below.
			var cd = c == null ? null : (ChildDetailsObject)DataManagerFactory.ChildDetailsDataManager.GetObjectByID(c.ChildId.ToString());
			var result = "";
			if (psq != null)
			{
				result = result + handleBooleanNullable(psq.MotherPresent, "1", "0", "0");
				result = result + handleBooleanNullable(psq.FatherPresent, "1", "0", "0");
				result = result + handleBooleanNullable(psq.OthersPresent, "1", "0", "0");
				result = result + handleBooleanNullable(psq.ChildAlone, "1", "0", "0");
				// A null ClassLevel writes nothing here, but the separator after the block is
				// still written so the date stays in its column.
				if (psq.ClassLevel != null)
				{
					var tmp = psq.ClassLevel.Trim();
					tmp = handleString(tmp, "");
					// Keeps at most the first three characters after trimming, e.g. "10. klasse"
					// becomes "10.".
					if (tmp.Length > 3)
						tmp = tmp.Substring(0, 3);
					result = result + tmp;
				}
				result = result + separator;
				var test = psq.Documented;
				result = result + handleDateTime(psq.PreSchoolVisitationDate);
			}
			else
				result = result + ";;;;;;";
			if (c != null)
			{
				result = result + c.Cpr + separator;
				result = result + handleIntNullableValueProper(cd?.SchoolCode, "");
				result = result + handleIntNullableValueProper(cd?.HomeCountyCode, "");

			}
			else
				result = result + ";;;";
			return result;
		}

		public string genDato(PreSchoolQuestionDataObject psq)
		{
			var result = "";
			if (psq != null)
			{
				var test = psq.PreSchoolVisitationDate;
				result = psq.PreSchoolVisitationDate.ToString("ddMMyyyy");
			}
			// Appended in both branches, so a null psq still yields one empty column.
			result += separator;
			return result;
		}

		public string genBarnCPR(ChildObject c)
		{
			var result = "";
			if (c != null)
			{
				result += handleString(c.Cpr, "");
			}
			result += separator;
			return result;
		}

		public string genSamarbejdspartnere(PreSchoolQuestionDataObject psq)
		{
			var result = new StringBuilder("");

			if (psq != null)
			{
				result.Append(handleBooleanNullable120(psq.YesPartnerContactPrior));
				result.Append(handleBooleanNullable120(psq.YesPartnerContactAfter));
				result.Append(handleBooleanNullable100(psq.PartnerInformationNoComments));
				result.Append(handleBooleanNullable100(psq.PartnerInformationInteraction));
				result.Append(handleBooleanNullable100(psq.PartnerInformationSchoolReadiness));
				result.Append(handleBooleanNullable100(psq.PartnerInformationMotorFunction));
				result.Append(handleBooleanNullable100(psq.PartnerInformationLanguage));
				result.Append(handleBooleanNullable100(psq.PartnerInformationOther));
			}
			else
				result.Append(generateFalse(8));

			return result.ToString();
		}

		public CsvRowData genSamarbejdspartnereCsv(PreSchoolQuestionDataObject psq)
		{
			var result = new CsvRowData();

			// psq?. passes null to the helpers when there is no questionnaire, so every column is
			// still added under its name.
			result.AddValue("Kontakt før", handleBooleanNullable120(psq?.YesPartnerContactPrior));
			result.AddValue("Kontakt efter", handleBooleanNullable120(psq?.YesPartnerContactAfter));
			result.AddValue("Information fra sam", handleBooleanNullable100(psq?.PartnerInformationNoComments));
			result.AddValue("Kontakt/samspil", handleBooleanNullable100(psq?.PartnerInformationInteraction));
			result.AddValue("Skole parathed", handleBooleanNullable100(psq?.PartnerInformationSchoolReadiness));
			result.AddValue("Motorik", handleBooleanNullable100(psq?.PartnerInformationMotorFunction));
			result.AddValue("Sprog", handleBooleanNullable100(psq?.PartnerInformationLanguage));
			result.AddValue("Andet", handleBooleanNullable100(psq?.PartnerInformationOther));

			return result;
		}

		public string genOpfoelgningPaaSpoergeskema(PreSchoolQuestionDataObject psq)
		{
			var result = new StringBuilder("");

			if (psq != null)
			{
				result.Append(handleBooleanNullable100(psq.SurveyControlNoComments));
				result.Append(handleBooleanNullable100(psq.SurveyControlFamily));
				result.Append(handleBooleanNullable100(psq.SurveyControlRecreationScheme));
				result.Append(handleBooleanNullable100(psq.SurveyControlGrowth));
				result.Append(handleBooleanNullable100(psq.SurveyControlVaccination));
				result.Append(handleBooleanNullable100(psq.SurveyControlChildDevelopmentObservation));
				result.Append(handleBooleanNullable100(psq.SurveyControlContactProfessionalGroup));
				result.Append(handleBooleanNullable100(psq.SurveyControlChildHandicaps));
				result.Append(handleBooleanNullable100(psq.SurveyControlAdmissions));
				result.Append(handleBooleanNullable100(psq.SurveyControlSmokingInHome));
				result.Append(handleBooleanNullable100(psq.SurveyControlFamilyDiseases));
				result.Append(handleBooleanNullable100(psq.SurveyControlFamilyAllergies));
				result.Append(handleBooleanNullable100(psq.SurveyControlAllergies));
				result.Append(handleBooleanNullable100(psq.SurveyControlMedicine));
				result.Append(handleBooleanNullable100(psq.SurveyControlSight));
				result.Append(handleBooleanNullable100(psq.SurveyControlHearing));
				result.Append(handleBooleanNullable100(psq.SurveyControlIncontinence));
				result.Append(handleBooleanNullable100(psq.SurveyControlOther));
				result.Append(handle3boolnullable(psq.LonerFalse, psq.LonerPartly, psq.LonerTrue));
				result.Append(handle3boolnullable(psq.AtLeastOneFriendFalse, psq.AtLeastOneFriendPartly, psq.AtLeastOneFriendTrue));
				result.Append(handle3boolnullable(psq.PopularFalse, psq.PopularPartly, psq.PopularTrue));
				result.Append(handle3boolnullable(psq.BulliedFalse, psq.BulliedPartly, psq.BulliedTrue));
				result.Append(handle3boolnullable(psq.TurnToGrownUpsFalse, psq.TurnToGrownUpsPartly, psq.TurnToGrownUpsTrue));
				result.Append(handleBooleanNullable100(psq.Referral));
			}
			else
				result.Append(generateFalse(24));


			return result.ToString();
		}

		/// <summary>
		/// Adds the same 24 values in the same order as genOpfoelgningPaaSpoergeskema, relying on
		/// the nullable handle3boolnullable overload when psq is null.
		/// </summary>
		public CsvRowData genOpfoelgningPaaSpoergeskemaCsv(PreSchoolQuestionDataObject psq)
		{
			var result = new CsvRowData();

			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlNoComments));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlFamily));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlRecreationScheme));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlGrowth));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlVaccination));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlChildDevelopmentObservation));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlContactProfessionalGroup));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlChildHandicaps));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlAdmissions));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlSmokingInHome));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlFamilyDiseases));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlFamilyAllergies));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlAllergies));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlMedicine));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlSight));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlHearing));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlIncontinence));
			result.AddValue("header", handleBooleanNullable100(psq?.SurveyControlOther));
			result.AddValue("header", handle3boolnullable(psq?.LonerFalse, psq?.LonerPartly, psq?.LonerTrue));
			result.AddValue("header", handle3boolnullable(psq?.AtLeastOneFriendFalse, psq?.AtLeastOneFriendPartly, psq?.AtLeastOneFriendTrue));
			result.AddValue("header", handle3boolnullable(psq?.PopularFalse, psq?.PopularPartly, psq?.PopularTrue));
			result.AddValue("header", handle3boolnullable(psq?.BulliedFalse, psq?.BulliedPartly, psq?.BulliedTrue));
			result.AddValue("header", handle3boolnullable(psq?.TurnToGrownUpsFalse, psq?.TurnToGrownUpsPartly, psq?.TurnToGrownUpsTrue));
			result.AddValue("header", handleBooleanNullable100(psq?.Referral));

			return result;
		}

		public string genBarnetsPerspektiv(PreSchoolHealthDataObject pshd)
		{
			var result = new StringBuilder("");

			// Both codes stay "0" when pshd is null or when none of the four answers is true.
			var moodCode = "0";
			var schoolMoodCode = "0";

			if (pshd != null)
			{
				// The checks run from unhappy to very happy and later ones overwrite earlier ones,
				// so the happiest true answer wins: if Unhappy and Happy are both true the code is
				// "2".
				if (pshd.ChildMostlyFeelUnhappy.IsTrue)
					moodCode = "4";
				if (pshd.ChildMostlyFeelNeutral.IsTrue)
					moodCode = "3";
				if (pshd.ChildMostlyFeelHappy.IsTrue)
					moodCode = "2";
				if (pshd.ChildMostlyFeelVeryHappy.IsTrue)
					moodCode = "1";
			}
			result.Append(moodCode + separator);

			if (pshd != null)
			{
				// Same overwrite order as the general mood above, applied to the school answers.
				if (pshd.ChildInSchoolMostlyFeelUnhappy.IsTrue)
					schoolMoodCode = "4";
				if (pshd.ChildInSchoolMostlyFeelNeutral.IsTrue)
					schoolMoodCode = "3";
				if (pshd.ChildInSchoolMostlyFeelHappy.IsTrue)
					schoolMoodCode = "2";
				if (pshd.ChildInSchoolMostlyFeelVeryHappy.IsTrue)
					schoolMoodCode = "1";
			}
			result.Append(schoolMoodCode + separator);

			return result.ToString();
		}

		/// <summary>
		/// If bool1 == 1 === 1
		/// If bool2 == 1 === 2
		/// If bool3 == 1 === 3
		/// 0 otherwise.
		/// </summary>
		/// <param name="bool1">Value to be tested</param>
		/// <param name="bool2">Value to be tested</param>
		/// <param name="bool3">Value to be tested</param>
		private string handle3boolnullable(NullableBoolean bool1, NullableBoolean bool2, NullableBoolean bool3)
		{
			// Later checks overwrite earlier ones, so bool3 outranks bool2, which outranks bool1:
			// with bool1 and bool3 both true the result is "3".
			var tmp = "0";

			if (bool1.IsTrue)
				tmp = "1";
			if (bool2.IsTrue)
				tmp = "2";
			if (bool3.IsTrue)
				tmp = "3";

			return tmp + separator;
		}
		/// <summary>
		/// Replaces each missing value with NullableBoolean.Null and defers to the overload above,
		/// which lets the CSV path call it through psq?. without its own null checks.
		/// </summary>
		private string handle3boolnullable(NullableBoolean? bool1, NullableBoolean? bool2, NullableBoolean? bool3) { return handle3boolnullable(bool1 ?? NullableBoolean.Null, bool2 ?? NullableBoolean.Null, bool3 ?? NullableBoolean.Null); }
	}
}
