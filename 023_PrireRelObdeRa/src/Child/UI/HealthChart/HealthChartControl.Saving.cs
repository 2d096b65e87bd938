/*
 * Checks the health chart form for required entries and copies its values into a
 * JournalSchemaHealthChartDataObject. IsValid reads the vaccination text, each hospitalisation row
 * and each yes/no strip. It returns false at the first required field that is empty or not a whole
 * number, and past those checks it returns true. fillDataObj then writes every strip, list, check
 * box and date picker into the object it is given and returns that same object. The two methods
 * keep no state of their own and read the form's controls directly, and fillDataObj relies on
 * IsValid having passed first, since it checks nothing.
 */
namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
    using System.ComponentModel;
    using System.Windows.Forms;

    using NullableTypes;

    using PrireRel.ObdeRa.Controls;
    using PrireRel.ObdeRa.Framework;
    using PrireRel.ObdeRa.Child.BM;
    using PrireRel.ObdeRa.Child.BM.HealthChart;

    public partial class HealthChartControl : UserControl
    {
        /// <summary>
        /// returns true if the values in the gui is a legal combination
        /// </summary>
        /// <returns></returns>
        internal bool IsValid(JournalSchemaHealthChartDataObject oldObj)
        {
            // Checking "other vaccinations" requires naming which ones. Unchecked, the text is
            // neither required nor checked.
            if (checkBoxVaccinationsOthers.Checked == true && textBoxVaccinationsOthersWhich.Text.Length == 0)
            {
                // Returns as soon as one rule fails, with no sign of which field it was; a caller
                // that wants to show a message has only the false result to go on.
                return false;
            }
            // Every hospitalisation row must have a diagnosis and a whole-number duration. The
            // first row that fails rejects the whole form.
            foreach (HealthChartHospitalisationEntry h in controlHolderHospitalisation.RepeatedControls)
            {
                // With no rows the loop body never runs and no hospitalisation rule can fail.
                // Within a row only an empty diagnosis fails here: a single space has length one
                // and passes, since the text is not trimmed.
                if (h.textBoxDiagnose.Text.Length == 0)
                {
                    return false;
                }
                // A cause is required only when the answer is yes. No or unanswered leaves the
                // cause optional.
                if (h.CheckBoxYesNoSeparatedFromParents.Value == choices.yes && h.textBoxSeparatedFromParentsCause.Text.Length == 0)
                {
                    return false;
                }
                // Spaces alone pass this length check but then fail isInteger below, because
                // int.Parse throws on text with no digits, so "   " is still rejected.
                if (h.textBoxHospitalisationDuration.Text.Length == 0)
                {
                    return false;
                }
                // The empty check above runs first, so this only has to reject text that is not a
                // number, such as "2 days" or "1.5".
                if (isInteger(h.textBoxHospitalisationDuration.Text) == false)
                {
                    return false;
                }
            }

            // Disabilities and Malformations
            if (!yesNoStripDisabilitiesAndMalformationsChild.IsValid) return false;
            // Each strip decides its own validity. Any one that fails rejects the form before any
            // of the returns below.
            if (!yesNoStripDisabilitiesAndMalformationsFather.IsValid) return false;
            if (!yesNoStripDisabilitiesAndMalformationsMother.IsValid) return false;
            if (!yesNoStripDisabilitiesAndMalformationsSiblings.IsValid) return false;

            // Allergies
            if (!yesNoStripAllergiesChild.IsValid) return false;
            if (!yesNoStripAllergiesMother.IsValid) return false;
            if (!yesNoStripAllergiesFather.IsValid) return false;
            if (!yesNoStripAllergiesSiblings.IsValid) return false;
            // The follow-programme answers are validated here together with the allergy strips.
            if (!yesNoDescriptionMedicalExaminationFollowProgramZero.IsValid) return false;
            if (!yesNoDescriptionMedicalExaminationFollowProgramFive.IsValid) return false;
            if (!yesNoDescriptionMedicalExaminationFollowProgramTwelve.IsValid) return false;

            // Past this point every path returns true. Only the checks above can reject the form.
            if (yesNoStripDisabilitiesAndMalformationsChild.AnyCheck) return true;
            if (yesNoStripDisabilitiesAndMalformationsFather.AnyCheck) return true;
            if (yesNoStripDisabilitiesAndMalformationsMother.AnyCheck) return true;
            if (yesNoStripDisabilitiesAndMalformationsSiblings.AnyCheck) return true;

            if (yesNoStripAllergiesChild.AnyCheck) return true;
            if (yesNoStripAllergiesMother.AnyCheck) return true;
            if (yesNoStripAllergiesFather.AnyCheck) return true;
            if (yesNoStripAllergiesSiblings.AnyCheck) return true;

            // With no saved record, any text counts as an entry. With one, the text is compared
            // against the saved VaccinationsOthers value.
            if (oldObj == null)
            {
                // A checked box with empty text was already rejected at the top of the method, so
                // on this path the condition holds whenever the box is checked.
                if (checkBoxVaccinationsOthers.Checked && textBoxVaccinationsOthersWhich.Text != "")
                {
                    return true;
                }
            }
            else
            {
                // For example, with "abc" saved and the box checked, typing "abc" again falls
                // through to the checks below, while "abd" returns here.
                if (checkBoxVaccinationsOthers.Checked && textBoxVaccinationsOthersWhich.Text != oldObj.VaccinationsOthers)
                {
                    return true;
                }
            }
            // Yes and no both count as answers; only undetermined moves on to the next box.
            if (CheckBoxYesNoMedicalExamination1Week.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoMedicalExamination5Weeks.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoMedicalExamination5Months.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoMedicalExamination12Months.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoMedicalExamination2Years.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoMedicalExamination4Years.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoMedicalExamination5Years.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoMedicalExaminationMother8Weeks.Value != choices.undetermined)
            {
                return true;
            }
            // The ten vaccination boxes, A to J, follow the same rule as the examination boxes
            // above: the first one answered yes or no returns.
            if (CheckBoxYesNoSksCodeTmsadb002A.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002B.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002C.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002D.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002E.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002F.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002G.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002H.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002I.Value != choices.undetermined)
            {
                return true;
            }
            if (CheckBoxYesNoSksCodeTmsadb002J.Value != choices.undetermined)
            {
                return true;
            }
            // Same pattern as the vaccination text: with a saved record, the note is compared
            // against oldObj.Note.
            if (oldObj == null)
            {
                if (textBoxNote.Text.Length > 0 && textBoxNote.Text != "")
                {
                    return true;
                }
            }
            else
            {
                // Length is tested first, so emptying a note that was saved with text does not
                // count here, even though the empty text differs from oldObj.Note.
                if (textBoxNote.Text.Length > 0 && textBoxNote.Text != oldObj.Note)
                {
                    return true;
                }
            }
            // Reached when nothing was entered or changed. That still counts as valid.
            return true;
        }

        /// <summary>
        /// Wraps int.Parse, so anything it throws on gives false. That includes empty text,
        /// letters, decimals and values outside the int range, such as "3000000000". Leading or
        /// trailing spaces and a sign are accepted, so " 12 " and "-5" both pass.
        /// </summary>
        private bool isInteger(string s)
        {
            try
            {
                // The parsed value is thrown away, and only whether parsing throws matters.
                // int.Parse(string) uses NumberStyles.Integer with the current culture, so a
                // thousands separator, as in "1,000", makes it fail.
                int i = int.Parse(s);
            }
            catch
            {
                // The bare catch takes FormatException and OverflowException alike. A null string
                // lands here too, since int.Parse throws ArgumentNullException for it.
                return false;
            }
            // Reached only when int.Parse returned without throwing, for example for "007", which
            // parses as 7.
            return true;
        }

        /// <summary>
        /// Copies the current form values into obj and returns the same instance. Run IsValid
        /// first, because nothing is checked here.
        /// </summary>
        internal JournalSchemaHealthChartDataObject fillDataObj(JournalSchemaHealthChartDataObject obj)
        {
            // disabilities
            obj.DisabilitiesAndMalformationChildZero = yesNoStripDisabilitiesAndMalformationsChild.Zero;
            obj.DisabilitiesAndMalformationReasonChildZero = yesNoStripDisabilitiesAndMalformationsChild.ZeroDescription;
            obj.DisabilitiesAndMalformationChildFive = yesNoStripDisabilitiesAndMalformationsChild.Five;
            obj.DisabilitiesAndMalformationReasonChildFive = yesNoStripDisabilitiesAndMalformationsChild.FiveDescription;
            obj.DisabilitiesAndMalformationChildPreSchool = yesNoStripDisabilitiesAndMalformationsChild.PreSchool;
            obj.DisabilitiesAndMalformationReasonChildPreSchool = yesNoStripDisabilitiesAndMalformationsChild.PreSchoolDescription;
            obj.DisabilitiesAndMalformationChildPostSchool = yesNoStripDisabilitiesAndMalformationsChild.PostSchool;
            obj.DisabilitiesAndMalformationReasonChildPostSchool = yesNoStripDisabilitiesAndMalformationsChild.PostSchoolDescription;

            // The assignments are independent of one another, so the order of the mother, father
            // and siblings blocks has no effect on what is stored.
            obj.DisabilitiesAndMalformationMotherZero = yesNoStripDisabilitiesAndMalformationsMother.Zero;
            obj.DisabilitiesAndMalformationReasonMotherZero = yesNoStripDisabilitiesAndMalformationsMother.ZeroDescription;
            obj.DisabilitiesAndMalformationMotherFive = yesNoStripDisabilitiesAndMalformationsMother.Five;
            obj.DisabilitiesAndMalformationReasonMotherFive = yesNoStripDisabilitiesAndMalformationsMother.FiveDescription;
            obj.DisabilitiesAndMalformationMotherPreSchool = yesNoStripDisabilitiesAndMalformationsMother.PreSchool;
            obj.DisabilitiesAndMalformationReasonMotherPreSchool = yesNoStripDisabilitiesAndMalformationsMother.PreSchoolDescription;
            obj.DisabilitiesAndMalformationMotherPostSchool = yesNoStripDisabilitiesAndMalformationsMother.PostSchool;
            obj.DisabilitiesAndMalformationReasonMotherPostSchool = yesNoStripDisabilitiesAndMalformationsMother.PostSchoolDescription;

            obj.DisabilitiesAndMalformationFatherZero = yesNoStripDisabilitiesAndMalformationsFather.Zero;
            obj.DisabilitiesAndMalformationReasonFatherZero = yesNoStripDisabilitiesAndMalformationsFather.ZeroDescription;
            obj.DisabilitiesAndMalformationFatherFive = yesNoStripDisabilitiesAndMalformationsFather.Five;
            obj.DisabilitiesAndMalformationReasonFatherFive = yesNoStripDisabilitiesAndMalformationsFather.FiveDescription;
            obj.DisabilitiesAndMalformationFatherPreSchool = yesNoStripDisabilitiesAndMalformationsFather.PreSchool;
            obj.DisabilitiesAndMalformationReasonFatherPreSchool = yesNoStripDisabilitiesAndMalformationsFather.PreSchoolDescription;
            obj.DisabilitiesAndMalformationFatherPostSchool = yesNoStripDisabilitiesAndMalformationsFather.PostSchool;
            obj.DisabilitiesAndMalformationReasonFatherPostSchool = yesNoStripDisabilitiesAndMalformationsFather.PostSchoolDescription;

            obj.DisabilitiesAndMalformationSiblingsZero = yesNoStripDisabilitiesAndMalformationsSiblings.Zero;
            obj.DisabilitiesAndMalformationReasonSiblingsZero = yesNoStripDisabilitiesAndMalformationsSiblings.ZeroDescription;
            obj.DisabilitiesAndMalformationSiblingsFive = yesNoStripDisabilitiesAndMalformationsSiblings.Five;
            obj.DisabilitiesAndMalformationReasonSiblingsFive = yesNoStripDisabilitiesAndMalformationsSiblings.FiveDescription;
            obj.DisabilitiesAndMalformationSiblingsPreSchool = yesNoStripDisabilitiesAndMalformationsSiblings.PreSchool;
            obj.DisabilitiesAndMalformationReasonSiblingsPreSchool = yesNoStripDisabilitiesAndMalformationsSiblings.PreSchoolDescription;
            obj.DisabilitiesAndMalformationSiblingsPostSchool = yesNoStripDisabilitiesAndMalformationsSiblings.PostSchool;
            obj.DisabilitiesAndMalformationReasonSiblingsPostSchool = yesNoStripDisabilitiesAndMalformationsSiblings.PostSchoolDescription;

            // allergies
            obj.AllergiesChildZero = yesNoStripAllergiesChild.Zero;
            obj.AllergiesDescriptionChildZero = yesNoStripAllergiesChild.ZeroDescription;
            obj.AllergiesChildFive = yesNoStripAllergiesChild.Five;
            obj.AllergiesDescriptionChildFive = yesNoStripAllergiesChild.FiveDescription;
            obj.AllergiesChildPreSchool = yesNoStripAllergiesChild.PreSchool;
            obj.AllergiesDescriptionChildPreSchool = yesNoStripAllergiesChild.PreSchoolDescription;
            obj.AllergiesChildPostSchool = yesNoStripAllergiesChild.PostSchool;
            obj.AllergiesDescriptionChildPostSchool = yesNoStripAllergiesChild.PostSchoolDescription;

            obj.AllergiesMotherZero = yesNoStripAllergiesMother.Zero;
            obj.AllergiesDescriptionMotherZero = yesNoStripAllergiesMother.ZeroDescription;
            obj.AllergiesMotherFive = yesNoStripAllergiesMother.Five;
            obj.AllergiesDescriptionMotherFive = yesNoStripAllergiesMother.FiveDescription;
            obj.AllergiesMotherPreSchool = yesNoStripAllergiesMother.PreSchool;
            obj.AllergiesDescriptionMotherPreSchool = yesNoStripAllergiesMother.PreSchoolDescription;
            obj.AllergiesMotherPostSchool = yesNoStripAllergiesMother.PostSchool;
            obj.AllergiesDescriptionMotherPostSchool = yesNoStripAllergiesMother.PostSchoolDescription;

            obj.AllergiesFatherZero = yesNoStripAllergiesFather.Zero;
            obj.AllergiesDescriptionFatherZero = yesNoStripAllergiesFather.ZeroDescription;
            obj.AllergiesFatherFive = yesNoStripAllergiesFather.Five;
            obj.AllergiesDescriptionFatherFive = yesNoStripAllergiesFather.FiveDescription;
            obj.AllergiesFatherPreSchool = yesNoStripAllergiesFather.PreSchool;
            obj.AllergiesDescriptionFatherPreSchool = yesNoStripAllergiesFather.PreSchoolDescription;
            obj.AllergiesFatherPostSchool = yesNoStripAllergiesFather.PostSchool;
            obj.AllergiesDescriptionFatherPostSchool = yesNoStripAllergiesFather.PostSchoolDescription;

            obj.AllergiesSiblingsZero = yesNoStripAllergiesSiblings.Zero;
            obj.AllergiesDescriptionSiblingsZero = yesNoStripAllergiesSiblings.ZeroDescription;
            obj.AllergiesSiblingsFive = yesNoStripAllergiesSiblings.Five;
            obj.AllergiesDescriptionSiblingsFive = yesNoStripAllergiesSiblings.FiveDescription;
            obj.AllergiesSiblingsPreSchool = yesNoStripAllergiesSiblings.PreSchool;
            obj.AllergiesDescriptionSiblingsPreSchool = yesNoStripAllergiesSiblings.PreSchoolDescription;
            obj.AllergiesSiblingsPostSchool = yesNoStripAllergiesSiblings.PostSchool;
            obj.AllergiesDescriptionSiblingsPostSchool = yesNoStripAllergiesSiblings.PostSchoolDescription;

            // Rows are appended to obj.Illnesses. Entries already in the list are left in place,
            // so callers pass an object whose list holds only what should be saved.
            JournalSchemaHealthChartDataObject.IllnessWrapper iw;
            // listViewIllness.Objects is enumerated once. An empty list adds nothing and leaves
            // obj.Illnesses as it was.
            foreach (HealthChartListViewItemWrapper w in listViewIllness.Objects)
            {
                // A new wrapper is made for every list item, so each stored illness is its own
                // object carrying only that item's description and date.
                iw = new JournalSchemaHealthChartDataObject.IllnessWrapper();
                iw.Description = w.Description;
                iw.DiagnoseDate = w.Date;
                // Appended to the list obj already carries, so calling fillDataObj twice on one
                // object stores each illness twice.
                obj.Illnesses.Add(iw);
            }

            // examinations
            obj.MedicalExaminations1week = nullableValue( CheckBoxYesNoMedicalExamination1Week );
            obj.MedicalExaminations5weeks = nullableValue( CheckBoxYesNoMedicalExamination5Weeks );
            obj.MedicalExaminations5months = nullableValue( CheckBoxYesNoMedicalExamination5Months );
            obj.MedicalExaminations12months = nullableValue( CheckBoxYesNoMedicalExamination12Months );
            obj.MedicalExaminations2years = nullableValue( CheckBoxYesNoMedicalExamination2Years );
            // The 3-year examination is saved here but is not among the boxes IsValid checks.
            obj.MedicalExaminations3years = nullableValue( CheckBoxYesNoMedicalExamination3Years );
            obj.MedicalExaminations4years = nullableValue( CheckBoxYesNoMedicalExamination4Years );
            obj.MedicalExaminations5years = nullableValue( CheckBoxYesNoMedicalExamination5Years );
            obj.MedicalExaminationsMother8WeeksAfterBirth = nullableValue( CheckBoxYesNoMedicalExaminationMother8Weeks );
            // The note is stored as typed, so an empty box is stored as the empty string. Unlike
            // IsValid, no comparison with an earlier note is made.
            obj.Note = textBoxNote.Text;

            // hospitalization and diseases
            JournalSchemaHealthChartDataObject.HospitalisationWrapper hw;
            // Hospitalisations follow the illness pattern: each list item's description becomes
            // Diagnose and its date becomes HospitalisationDate. The new wrappers are appended to
            // whatever obj.Hospitalisations already holds.
            foreach (HealthChartListViewItemWrapper w in listViewHospitalisation.Objects)
            {
                hw = new JournalSchemaHealthChartDataObject.HospitalisationWrapper();
                hw.Diagnose = w.Description;
                hw.HospitalisationDate = w.Date;
                obj.Hospitalisations.Add(hw);
            }

            // vaccines SKS-code tmsadb002 - Status vaccination for children.
            obj.Vaccinations1 = nullableValue(CheckBoxYesNoSksCodeTmsadb002A);
            obj.Vaccinations2 = nullableValue(CheckBoxYesNoSksCodeTmsadb002B);
            obj.Vaccinations3 = nullableValue(CheckBoxYesNoSksCodeTmsadb002C);
            obj.Vaccinations4 = nullableValue(CheckBoxYesNoSksCodeTmsadb002D);
            obj.Vaccinations5 = nullableValue(CheckBoxYesNoSksCodeTmsadb002E);
            obj.Vaccinations6 = nullableValue(CheckBoxYesNoSksCodeTmsadb002F);
            // The first six boxes map to numbered properties and the last four to properties named
            // by their letter, and each box goes to exactly one property.
            obj.VaccinationsTMSADB002G = nullableValue(CheckBoxYesNoSksCodeTmsadb002G);
            obj.VaccinationsTMSADB002H = nullableValue(CheckBoxYesNoSksCodeTmsadb002H);
            obj.VaccinationsTMSADB002I = nullableValue(CheckBoxYesNoSksCodeTmsadb002I);
            obj.VaccinationsTMSADB002J = nullableValue(CheckBoxYesNoSksCodeTmsadb002J);
            // Stored even when the "other vaccinations" box is unchecked.
            obj.VaccinationsOthers = textBoxVaccinationsOthersWhich.Text;

            // An empty picker text means no date was entered. It is stored as
            // NullableDateTime.Null rather than whatever the picker's Value holds.
            if (simpleDateTimePickerVaccinationReactionsDate1.Text.Length == 0)
            {
                obj.VaccinationsReactionsVisitChartDate1 = NullableDateTime.Null;
            }
            else
            {
                obj.VaccinationsReactionsVisitChartDate1 =
                    (NullableDateTime)simpleDateTimePickerVaccinationReactionsDate1.Value;
            }

            // Each of the four reaction dates is handled on its own, so any mix may be stored, for
            // example dates 1 and 3 filled and dates 2 and 4 left as Null.
            if (simpleDateTimePickerVaccinationReactionsDate2.Text.Length == 0)
            {
                obj.VaccinationsReactionsVisitChartDate2 = NullableDateTime.Null;
            }
            else
            {
                obj.VaccinationsReactionsVisitChartDate2 =
                    (NullableDateTime)simpleDateTimePickerVaccinationReactionsDate2.Value;
            }
            if (simpleDateTimePickerVaccinationReactionsDate3.Text.Length == 0)
            {
                obj.VaccinationsReactionsVisitChartDate3 = NullableDateTime.Null;
            }
            else
            {
                obj.VaccinationsReactionsVisitChartDate3 =
                    (NullableDateTime) simpleDateTimePickerVaccinationReactionsDate3.Value;
            }
            if (simpleDateTimePickerVaccinationReactionsDate4.Text.Length == 0)
            {
                obj.VaccinationsReactionsVisitChartDate4 = NullableDateTime.Null;
            }
            else
            {
                obj.VaccinationsReactionsVisitChartDate4 =
                    (NullableDateTime) simpleDateTimePickerVaccinationReactionsDate4.Value;
            }

            // taking medicine
            obj.ChildMedicine = null;
            obj.ChildMedicineDescription = "";
            // NullableValue is null while unanswered, and must be tested before .Value is read.
            if (CheckBoxYesNoChildMedicine.NullableValue != null)
            {
                // Only yes and no set ChildMedicine; a non-null answer with any other value keeps
                // the null set above.
                if (CheckBoxYesNoChildMedicine.NullableValue.Value == choices.yes)
                {
                    obj.ChildMedicine = true;
                    // The description is kept only on yes. On no, any typed text is dropped and
                    // the empty string stays.
                    obj.ChildMedicineDescription = textBoxChildMedicineDescription.Text;
                }
                else if (CheckBoxYesNoChildMedicine.NullableValue.Value == choices.no)
                {
                    obj.ChildMedicine = false;
                }
            }
            // Plain checkboxes have no unanswered state, so unchecked always saves as false.
            obj.HospitalizedMaternityHall = checkBoxHospitalizedMaternityHall.Checked;
            obj.HospitalizedNeonatal = checkBoxHospitalizedNeonatal.Checked;
            obj.HospitalizedWithinTwoWeeks = checkBoxHospitalizedWithinTwoWeeks.Checked;
            obj.MedicalExaminationPKU = checkBoxMedicalExaminationPKU.Checked;
            obj.MedicalExaminationHearing = checkBoxMedicalExaminationHearing.Checked;
            // The follow-programme value and description are copied as each control gives them,
            // with no yes-only rule like the one for medicine above. IsValid's check of these
            // controls is all that governs them.
            obj.MedicalExaminationFollowProgramZero = yesNoDescriptionMedicalExaminationFollowProgramZero.Value;
            obj.MedicalExaminationFollowProgramDescriptionZero = yesNoDescriptionMedicalExaminationFollowProgramZero.Description;
            obj.MedicalExaminationFollowProgramFive = yesNoDescriptionMedicalExaminationFollowProgramFive.Value;
            obj.MedicalExaminationFollowProgramDescriptionFive = yesNoDescriptionMedicalExaminationFollowProgramFive.Description;
            obj.MedicalExaminationFollowProgramTwelve = yesNoDescriptionMedicalExaminationFollowProgramTwelve.Value;
            obj.MedicalExaminationFollowProgramDescriptionTwelve = yesNoDescriptionMedicalExaminationFollowProgramTwelve.Description;
            // The object passed in has already been changed, whether or not the caller uses this
            // return value.
            return obj;
        }
    }
}
