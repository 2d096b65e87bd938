/*
 * Copies a loaded health-chart record into the form's controls and resets those controls to an
 * empty state. fillGUI reads a JournalSchemaHealthChartDataObject field by field and translates
 * its nullable booleans into tri-state choices through the choiceValue overloads. nullableValue
 * does the reverse for a single yes/no control. fillGUI appends rows to the illness and
 * hospitalisation lists rather than replacing them, so clearGUI must run first when switching
 * records to avoid duplicate rows. The child-medicine description box is enabled only while its
 * yes/no control reads yes, both when filling the form and when the user changes that control.
 */
using System;
using PrireRel.ObdeRa.Child.BM.HealthChart;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Framework;
using System.Windows.Forms;
using log4net;
using System.Reflection;
using PrireRel.ObdeRa.Person.DL;
using NullableTypes;

namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
    public partial class HealthChartControl : UserControl
    {
        /// <summary>
        /// Shared by every instance of the control; the logger is named after the declaring type
        /// found through reflection, so its output can be filtered by class name.
        /// </summary>
        private static readonly ILog log =
            LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Writes every field of the record into its matching control; child is not read directly
        /// but is passed into each list-row wrapper. Controls whose source value is null or absent
        /// are either reset here or left as they were, depending on the section, so callers rely on
        /// clearGUI to start from a known state.
        /// </summary>
        internal void fillGUI(
             JournalSchemaHealthChartDataObject obj,
             ChildObject child)
        {
            log.Debug("fill gui");

            // A null record stops the method before any control is touched, so the form keeps
            // whatever it showed before.
            if (obj == null)
            {
                log.Debug("aborting fill gui, header object not set!");
                return;
            }

            // The creator's ID is resolved through pdm and cast to PersonObject to show only the
            // initials; the cast assumes the lookup returns a PersonObject.
            LabelHealthCreateByHealthVisitor.Text = ((PersonObject)this.pdm.GetObjectByID(obj.CreateDocumentedBy)).Initials;
            // Day-month-year with a four-digit year, e.g. a date of 5 March 2010 shows as
            // 05-03-2010.
            LabelHealthCreateDateToDay.Text = obj.CreateDocumented.ToString("dd-MM-yyyy");
            LabelHealthChangeByHealthVisitor.Text = ((PersonObject)this.pdm.GetObjectByID(obj.ChangeDocumentedBy)).Initials;
            LabelHealthChangDateToDay.Text = obj.ChangeDocumented.ToString("dd-MM-yyyy");

            // Each yes/no strip holds four time points (Zero, Five, PreSchool, PostSchool), and
            // each setter takes the flag and its free-text reason for that point; the same pattern
            // repeats for mother, father and siblings.
            yesNoStripDisabilitiesAndMalformationsChild.SetZero(obj.DisabilitiesAndMalformationChildZero, obj.DisabilitiesAndMalformationReasonChildZero);
            yesNoStripDisabilitiesAndMalformationsChild.SetFive(obj.DisabilitiesAndMalformationChildFive, obj.DisabilitiesAndMalformationReasonChildFive);
            yesNoStripDisabilitiesAndMalformationsChild.SetPreSchool(obj.DisabilitiesAndMalformationChildPreSchool, obj.DisabilitiesAndMalformationReasonChildPreSchool);
            yesNoStripDisabilitiesAndMalformationsChild.SetPostSchool(obj.DisabilitiesAndMalformationChildPostSchool, obj.DisabilitiesAndMalformationReasonChildPostSchool);
            yesNoStripDisabilitiesAndMalformationsMother.SetZero(obj.DisabilitiesAndMalformationMotherZero, obj.DisabilitiesAndMalformationReasonMotherZero);
            yesNoStripDisabilitiesAndMalformationsMother.SetFive(obj.DisabilitiesAndMalformationMotherFive, obj.DisabilitiesAndMalformationReasonMotherFive);
            yesNoStripDisabilitiesAndMalformationsMother.SetPreSchool(obj.DisabilitiesAndMalformationMotherPreSchool, obj.DisabilitiesAndMalformationReasonMotherPreSchool);
            yesNoStripDisabilitiesAndMalformationsMother.SetPostSchool(obj.DisabilitiesAndMalformationMotherPostSchool, obj.DisabilitiesAndMalformationReasonMotherPostSchool);
            yesNoStripDisabilitiesAndMalformationsFather.SetZero(obj.DisabilitiesAndMalformationFatherZero, obj.DisabilitiesAndMalformationReasonFatherZero);
            yesNoStripDisabilitiesAndMalformationsFather.SetFive(obj.DisabilitiesAndMalformationFatherFive, obj.DisabilitiesAndMalformationReasonFatherFive);
            yesNoStripDisabilitiesAndMalformationsFather.SetPreSchool(obj.DisabilitiesAndMalformationFatherPreSchool, obj.DisabilitiesAndMalformationReasonFatherPreSchool);
            yesNoStripDisabilitiesAndMalformationsFather.SetPostSchool(obj.DisabilitiesAndMalformationFatherPostSchool, obj.DisabilitiesAndMalformationReasonFatherPostSchool);
            yesNoStripDisabilitiesAndMalformationsSiblings.SetZero(obj.DisabilitiesAndMalformationSiblingsZero, obj.DisabilitiesAndMalformationReasonSiblingsZero);
            yesNoStripDisabilitiesAndMalformationsSiblings.SetFive(obj.DisabilitiesAndMalformationSiblingsFive, obj.DisabilitiesAndMalformationReasonSiblingsFive);
            yesNoStripDisabilitiesAndMalformationsSiblings.SetPreSchool(obj.DisabilitiesAndMalformationSiblingsPreSchool, obj.DisabilitiesAndMalformationReasonSiblingsPreSchool);
            yesNoStripDisabilitiesAndMalformationsSiblings.SetPostSchool(obj.DisabilitiesAndMalformationSiblingsPostSchool, obj.DisabilitiesAndMalformationReasonSiblingsPostSchool);
            // Allergy strips follow the same four-point layout, pairing each flag with its
            // description text instead of a reason.
            yesNoStripAllergiesChild.SetZero(obj.AllergiesChildZero, obj.AllergiesDescriptionChildZero);
            yesNoStripAllergiesChild.SetFive(obj.AllergiesChildFive, obj.AllergiesDescriptionChildFive);
            yesNoStripAllergiesChild.SetPreSchool(obj.AllergiesChildPreSchool, obj.AllergiesDescriptionChildPreSchool);
            yesNoStripAllergiesChild.SetPostSchool(obj.AllergiesChildPostSchool, obj.AllergiesDescriptionChildPostSchool);
            yesNoStripAllergiesMother.SetZero(obj.AllergiesMotherZero, obj.AllergiesDescriptionMotherZero);
            yesNoStripAllergiesMother.SetFive(obj.AllergiesMotherFive, obj.AllergiesDescriptionMotherFive);
            yesNoStripAllergiesMother.SetPreSchool(obj.AllergiesMotherPreSchool, obj.AllergiesDescriptionMotherPreSchool);
            yesNoStripAllergiesMother.SetPostSchool(obj.AllergiesMotherPostSchool, obj.AllergiesDescriptionMotherPostSchool);
            yesNoStripAllergiesFather.SetZero(obj.AllergiesFatherZero, obj.AllergiesDescriptionFatherZero);
            yesNoStripAllergiesFather.SetFive(obj.AllergiesFatherFive, obj.AllergiesDescriptionFatherFive);
            yesNoStripAllergiesFather.SetPreSchool(obj.AllergiesFatherPreSchool, obj.AllergiesDescriptionFatherPreSchool);
            yesNoStripAllergiesFather.SetPostSchool(obj.AllergiesFatherPostSchool, obj.AllergiesDescriptionFatherPostSchool);
            yesNoStripAllergiesSiblings.SetZero(obj.AllergiesSiblingsZero, obj.AllergiesDescriptionSiblingsZero);
            yesNoStripAllergiesSiblings.SetFive(obj.AllergiesSiblingsFive, obj.AllergiesDescriptionSiblingsFive);
            yesNoStripAllergiesSiblings.SetPreSchool(obj.AllergiesSiblingsPreSchool, obj.AllergiesDescriptionSiblingsPreSchool);
            yesNoStripAllergiesSiblings.SetPostSchool(obj.AllergiesSiblingsPostSchool, obj.AllergiesDescriptionSiblingsPostSchool);


            // One list row per illness, each wrapping the child together with the illness entry;
            // rows are added to whatever the list already holds.
            foreach (JournalSchemaHealthChartDataObject.IllnessWrapper o in obj.Illnesses)
            {
                listViewIllness.Add(new HealthChartListViewItemWrapper(child, o));
            }

            #region MedicalExaminations

            // The NullableBoolean overload of choiceValue turns true into yes, false into no and a
            // null value into undetermined, so an unrecorded examination shows as neither ticked
            // nor refused.
            this.CheckBoxYesNoMedicalExamination1Week.Value = choiceValue(obj.MedicalExaminations1week);
            this.CheckBoxYesNoMedicalExamination5Weeks.Value = choiceValue((obj.MedicalExaminations5weeks));
            this.CheckBoxYesNoMedicalExamination5Months.Value = choiceValue(obj.MedicalExaminations5months);
            this.CheckBoxYesNoMedicalExamination12Months.Value = choiceValue(obj.MedicalExaminations12months);
            this.CheckBoxYesNoMedicalExamination2Years.Value = choiceValue(obj.MedicalExaminations2years);
            this.CheckBoxYesNoMedicalExamination3Years.Value = choiceValue(obj.MedicalExaminations3years);
            this.CheckBoxYesNoMedicalExamination4Years.Value = choiceValue(obj.MedicalExaminations4years);
            this.CheckBoxYesNoMedicalExamination5Years.Value = choiceValue(obj.MedicalExaminations5years);
            
            #endregion

            #region Hospitalisations


            //can have multiple hospitalisations
            foreach (JournalSchemaHealthChartDataObject.HospitalisationWrapper o in obj.Hospitalisations)
            {
                // Hospitalisation rows are built the same way as illness rows and are likewise
                // appended, not replaced.
                listViewHospitalisation.Add(new HealthChartListViewItemWrapper(child, o));
            }

            #endregion

            #region Vaccinations

            //TMSADB002.1 - TMSADB002.6 dropdownlist values, Ja, Nei
            this.CheckBoxYesNoSksCodeTmsadb002A.Value = choiceValue(obj.Vaccinations1);
            this.CheckBoxYesNoSksCodeTmsadb002B.Value = choiceValue(obj.Vaccinations2);
            this.CheckBoxYesNoSksCodeTmsadb002C.Value = choiceValue(obj.Vaccinations3);
            this.CheckBoxYesNoSksCodeTmsadb002D.Value = choiceValue(obj.Vaccinations4);
            this.CheckBoxYesNoSksCodeTmsadb002E.Value = choiceValue(obj.Vaccinations5);
            this.CheckBoxYesNoSksCodeTmsadb002F.Value = choiceValue(obj.Vaccinations6);
            // The G to J controls read properties named after their code rather than numbered
            // ones, but are mapped through the same choiceValue call.
            this.CheckBoxYesNoSksCodeTmsadb002G.Value = choiceValue(obj.VaccinationsTMSADB002G);
            this.CheckBoxYesNoSksCodeTmsadb002H.Value = choiceValue(obj.VaccinationsTMSADB002H);
            this.CheckBoxYesNoSksCodeTmsadb002I.Value = choiceValue(obj.VaccinationsTMSADB002I);
            this.CheckBoxYesNoSksCodeTmsadb002J.Value = choiceValue(obj.VaccinationsTMSADB002J);

            //TMSADB002.7, checkbox for all reactions after vaccination form was indicated ( for alle 4 dates )
            if (obj.VaccinationsReactionsVisitChartDate1.IsNull &&
                obj.VaccinationsReactionsVisitChartDate2.IsNull &&
                obj.VaccinationsReactionsVisitChartDate3.IsNull &&
                obj.VaccinationsReactionsVisitChartDate4.IsNull)
            {
                // The reactions checkbox is unticked only when all four reaction dates are null.
                this.checkBoxVaccinationReactions.Checked = false;
            }
            else
            {
                // Any single date is enough to tick it, e.g. only date 3 set gives a ticked box
                // with only the third picker filled.
                this.checkBoxVaccinationReactions.Checked = true;
            }

            // Each picker is written only when its date has a value; a null date leaves the picker
            // untouched, so clearGUI is what blanks it.
            if (!obj.VaccinationsReactionsVisitChartDate1.IsNull)
            {
                this.simpleDateTimePickerVaccinationReactionsDate1.Value = obj.VaccinationsReactionsVisitChartDate1.Value;
            }

            if (!obj.VaccinationsReactionsVisitChartDate2.IsNull)
            {
                this.simpleDateTimePickerVaccinationReactionsDate2.Value = obj.VaccinationsReactionsVisitChartDate2.Value;
            }

            if (!obj.VaccinationsReactionsVisitChartDate3.IsNull)
            {
                this.simpleDateTimePickerVaccinationReactionsDate3.Value = obj.VaccinationsReactionsVisitChartDate3.Value;
            }

            if (!obj.VaccinationsReactionsVisitChartDate4.IsNull)
            {
                this.simpleDateTimePickerVaccinationReactionsDate4.Value = obj.VaccinationsReactionsVisitChartDate4.Value;
            }

            //TMSADB002.8 (Yes, No) in vaccinationform there is a free text here
            this.CheckBoxYesNoChildMedicine.NullableValue = choiceValue(obj.ChildMedicine);

            //TMSADB002.8 
            if (this.CheckBoxYesNoChildMedicine.NullableValue != null)
            {
                // The description text is shown and editable only for an explicit yes.
                if (this.CheckBoxYesNoChildMedicine.NullableValue.Value == choices.yes)
                {
                    this.textBoxChildMedicineDescription.Text = obj.ChildMedicineDescription;
                    this.textBoxChildMedicineDescription.Enabled = true;
                }
                else
                {
                    // A no answer blanks and locks the description even if the record still holds
                    // text for it.
                    this.textBoxChildMedicineDescription.Text = "";
                    this.textBoxChildMedicineDescription.Enabled = false;
                }
            }
            else
            {
                // An unanswered control is treated like no: empty, disabled description.
                this.textBoxChildMedicineDescription.Text = "";
                this.textBoxChildMedicineDescription.Enabled = false;
            }

            #endregion

            //kommentar i C3
            this.checkBoxHospitalizedMaternityHall.Checked = obj.HospitalizedMaternityHall;

            //kommentar i C4
            this.checkBoxHospitalizedNeonatal.Checked = obj.HospitalizedNeonatal;

            //kommentar i C5
            this.checkBoxHospitalizedWithinTwoWeeks.Checked = obj.HospitalizedWithinTwoWeeks;

            //kommentar i B6
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.SetValue(obj.MedicalExaminationFollowProgramZero, obj.MedicalExaminationFollowProgramDescriptionZero);

            //kommentar i D6
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.SetValue(obj.MedicalExaminationFollowProgramFive, obj.MedicalExaminationFollowProgramDescriptionFive);

            //kommentar i E6
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.SetValue(obj.MedicalExaminationFollowProgramTwelve, obj.MedicalExaminationFollowProgramDescriptionTwelve);

            //kommentar i L2
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.Value = choiceValue(obj.MedicalExaminationsMother8WeeksAfterBirth);

            //kommentar i M4
            if (!string.IsNullOrEmpty(obj.VaccinationsOthers))
            {
                // A non-empty free-text value implies the other-vaccinations box is ticked; the
                // text itself is the only stored signal for that checkbox.
                this.checkBoxVaccinationsOthers.Checked = true;
                this.textBoxVaccinationsOthersWhich.Enabled = true;
                this.textBoxVaccinationsOthersWhich.Text = obj.VaccinationsOthers;
            }
            else
            {
                // A null or empty string unticks the box and clears and disables the text field.
                this.checkBoxVaccinationsOthers.Checked = false;
                this.textBoxVaccinationsOthersWhich.Enabled = false;
                this.textBoxVaccinationsOthersWhich.Text = "";
            }

            //kommentar i M9
            this.checkBoxMedicalExaminationPKU.Checked = obj.MedicalExaminationPKU;

            //kommentar i M10
            this.checkBoxMedicalExaminationHearing.Checked = obj.MedicalExaminationHearing;

            // The free-text note is copied as is, with no null check.
            this.textBoxNote.Text = obj.Note;

            log.Debug("fill gui end");
        }

        /// <summary>
        /// Resets the controls that fillGUI writes, so the form can show another record.
        /// </summary>
        internal void clearGUI()
        {
            // Undoes what fillGUI writes: strips cleared, tri-state controls set to undetermined,
            // lists emptied, checkboxes unticked and labels blanked.
            log.Debug("clear gui begin");
            yesNoStripDisabilitiesAndMalformationsChild.Clear();
            yesNoStripDisabilitiesAndMalformationsMother.Clear();
            yesNoStripDisabilitiesAndMalformationsFather.Clear();
            yesNoStripDisabilitiesAndMalformationsSiblings.Clear();
            yesNoStripAllergiesChild.Clear();
            yesNoStripAllergiesMother.Clear();
            yesNoStripAllergiesFather.Clear();
            yesNoStripAllergiesSiblings.Clear();
            // Undetermined is the same value choiceValue yields for a null NullableBoolean, so a
            // cleared form matches one filled from an all-null record.
            this.CheckBoxYesNoMedicalExamination1Week.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoMedicalExamination5Weeks.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoMedicalExamination5Months.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoMedicalExamination12Months.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoMedicalExamination2Years.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoMedicalExamination3Years.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoMedicalExamination4Years.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoMedicalExamination5Years.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // The mother's eight-week examination is reset alongside the child examinations even
            // though fillGUI sets it later in its run.
            this.CheckBoxYesNoMedicalExaminationMother8Weeks.Value = PrireRel.ObdeRa.Framework.choices.undetermined;

            // Emptying both lists here is what keeps repeated fillGUI calls from stacking rows.
            this.listViewIllness.Items.Clear();
            this.textBoxNote.Text = "";

            this.listViewHospitalisation.Items.Clear();

            //TMSADB002.1 - TMSADB002.6 dropdownlist values, Ja, Nei
            this.CheckBoxYesNoSksCodeTmsadb002A.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002B.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002C.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002D.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002E.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002F.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002G.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002H.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002I.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.CheckBoxYesNoSksCodeTmsadb002J.Value = PrireRel.ObdeRa.Framework.choices.undetermined;

            this.textBoxVaccinationsOthersWhich.Text = "";
            // The reaction-date pickers are blanked through Text, since fillGUI never writes a
            // picker whose date is null.
            this.simpleDateTimePickerVaccinationReactionsDate1.Text = "";
            this.simpleDateTimePickerVaccinationReactionsDate2.Text = "";
            this.simpleDateTimePickerVaccinationReactionsDate3.Text = "";
            this.simpleDateTimePickerVaccinationReactionsDate4.Text = "";

            //kommentar i B6 , description
            this.yesNoDescriptionMedicalExaminationFollowProgramZero.Clear();

            //kommentar i D6, description
            this.yesNoDescriptionMedicalExaminationFollowProgramFive.Clear();

            //kommentar i E6, description
            this.yesNoDescriptionMedicalExaminationFollowProgramTwelve.Clear();

            //kommentar i M9
            this.checkBoxMedicalExaminationPKU.Checked = false;

            //kommentar i M10
            this.checkBoxMedicalExaminationHearing.Checked = false;

            //kommentar i C3
            this.checkBoxHospitalizedMaternityHall.Checked = false;

            //kommentar i C4
            this.checkBoxHospitalizedNeonatal.Checked = false;

            //kommentar i C5
            this.checkBoxHospitalizedWithinTwoWeeks.Checked = false;
            this.checkBoxVaccinationsOthers.Checked = false;
            this.checkBoxVaccinationReactions.Checked = false;
            // Null, not undetermined, is the empty state for the child-medicine control, matching
            // the null check fillGUI does on NullableValue.
            this.CheckBoxYesNoChildMedicine.NullableValue = null;
            this.textBoxChildMedicineDescription.Text = "";
            // The description box is locked again so it matches the unanswered medicine control
            // above.
            this.textBoxChildMedicineDescription.Enabled = false;
            // The created and changed labels are blanked last so no stale author or date remains
            // from the previous record.
            LabelHealthCreateByHealthVisitor.Text = "";
            LabelHealthCreateDateToDay.Text = "";
            LabelHealthChangeByHealthVisitor.Text = "";
            LabelHealthChangDateToDay.Text = "";
            log.Debug("clear gui end");
        }

        /// <summary>
        /// Reads a yes/no control back into a NullableBoolean: yes gives True, no gives False, and
        /// any other choice, including undetermined, gives Null.
        /// </summary>
        static NullableTypes.NullableBoolean nullableValue(PrireRel.ObdeRa.Controls.CheckBoxYesNo c)
        {
            if (c.Value == PrireRel.ObdeRa.Framework.choices.yes)
            {
                return NullableTypes.NullableBoolean.True;
            }
            else if (c.Value == PrireRel.ObdeRa.Framework.choices.no)
            {
                return NullableTypes.NullableBoolean.False;
            }

            return NullableTypes.NullableBoolean.Null;
        }

        /// <summary>
        /// Maps NullableBoolean to a tri-state choice; IsTrue and IsFalse are both false for a null
        /// value, so it falls through to undetermined.
        /// </summary>
        static ObdeRa.Framework.choices choiceValue(NullableTypes.NullableBoolean value)
        {
            if (value.IsTrue)
            {
                return ObdeRa.Framework.choices.yes;
            }
            else if (value.IsFalse)
            {
                return ObdeRa.Framework.choices.no;
            }

            return ObdeRa.Framework.choices.undetermined;
        }

        /// <summary>
        /// Overload for plain nullable bools; unlike the NullableBoolean version it returns null
        /// for a missing value instead of undetermined, so its result suits controls with a
        /// nullable value.
        /// </summary>
        static ObdeRa.Framework.choices? choiceValue(bool? value)
        {
            if (!value.HasValue)
                return null;

            if (value.Value)
                return PrireRel.ObdeRa.Framework.choices.yes;
            else
                return PrireRel.ObdeRa.Framework.choices.no;
        }

        private void ctrlCheckBoxYesNoChildMedicine_ValueChanged(object sender, EventArgs e)
        {
            // Runs when the user changes the child-medicine answer; only a present value equal to
            // yes keeps the description box open, and it returns early so the text typed so far is
            // kept.
            if (this.CheckBoxYesNoChildMedicine.NullableValue.HasValue)
            {
                if (this.CheckBoxYesNoChildMedicine.NullableValue.Value == PrireRel.ObdeRa.Framework.choices.yes)
                {
                    textBoxChildMedicineDescription.Enabled = true;
                    return;
                }
            }

            // No answer or a no answer disables the box and discards its text, so a description
            // cannot remain alongside a non-yes answer.
            textBoxChildMedicineDescription.Enabled = false;
            textBoxChildMedicineDescription.Text = "";
        }
    }
}
