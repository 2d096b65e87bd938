/*
 * Binds one infant establishing-visit journal entry to this form's controls, checks that the form
 * is complete, and keeps related checkboxes consistent while the user edits. Data enters through
 * fillGUI, which copies the data object into the controls, and leaves through fillDataObj, which
 * writes every control back into a data object. IsValid checks the sections in a fixed order,
 * marks the first incomplete one with the error provider and stops there. The CheckedChanged
 * handlers clear, uncheck or disable sibling inputs, so the values fillDataObj reads should follow
 * those exclusions. The Save and ContentChanged events pass button clicks and edit notifications
 * on to the owner of the control.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.BM.EstablishingVisitationSchema;

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
    public partial class EstablishingVisitControl : UserControl
    {
        /// <summary>
        /// Raised from buttonSave_Click with the button's own sender and arguments, so subscribers
        /// do the actual saving.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Raised whenever guiWatcher1 reports an edit; the owner can use it to track unsaved
        /// changes and then call ConfigureSchemaSaveOption.
        /// </summary>
        internal event EventHandler ContentChanged;

        private void buttonSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ContentChanged(sender, e);
        }

        /// <summary>
        /// Enables the save button only when UIHelper.AllowJournalEdit accepts the entry's
        /// Documented date and hasContentChanged is true. For example, an editable entry with no
        /// changes gets a disabled button, and a non-editable entry is disabled even after edits.
        /// When obj is null nothing is changed, so the button keeps whatever state it already had.
        /// </summary>
        internal void ConfigureSchemaSaveOption(JournalSchemaEstablishingVisitationDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
            {
                // make sure it is allowed to edit the journal
                if (UIHelper.AllowJournalEdit(obj.Documented))
                {
                    if (hasContentChanged)
                        buttonSave.Enabled = true;
                    else
                        buttonSave.Enabled = false;
                }
                else
                {
                    buttonSave.Enabled = false;
                }
            }
        }

        internal void fillGUI(JournalSchemaEstablishingVisitationDataObject obj)
        {
            // Looks up the person who documented the entry by converting DocumentedBy to a string
            // id and casting the result to DentistObject. The cast means any other object type
            // returned for that id would throw here.
            PrireRel.General.DentistObject lastChanged = (PrireRel.General.DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString());

            // A missing person does not stop the form from loading: a warning is logged and "?" is
            // shown in place of the initials.
            if (lastChanged == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                labelEstablishingVisitationDocumentedByValue.Text = "?";
            }
            else
            {
                labelEstablishingVisitationDocumentedByValue.Text = lastChanged.Initials;
            }

            // Shows only the day of the creation timestamp, for example 05-03-2021, because the
            // time part is dropped by the format.
            labelctrlEstablishingVisitationCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            simpleDateTimePickerVisitationDate.Value = obj.VisitationDate;
            checkBoxMotherPresent.Checked = obj.PresentMother;
            checkBoxFatherPresent.Checked = obj.PresentFather;
            checkBoxOthersPresent.Checked = obj.PresentOther;
            checkBoxPregnancyIA.Checked = obj.PregnancyIA;
            checkBoxPregnancyComplications.Checked = obj.PregnancyComplications;
            checkBoxPregnancyOther.Checked = obj.PregnancyOther;
            checkBoxPregnancyParents.Checked = obj.PregnancyParentsExperience;
            textBoxPregnancyComments.Text = obj.PregnancyComments;
            checkBoxBirthIA.Checked = obj.BirthIA;
            checkBoxBirthComplications.Checked = obj.BirthComplications;
            checkBoxBirthOther.Checked = obj.BirthOther;
            checkBoxBirthParents.Checked = obj.BirthParentsExperience;
            textBoxBirthComments.Text = obj.BirthComments;
            // A null hospital leaves the combo box text as it is, so it keeps its current or
            // default entry instead of being cleared.
            if (obj.PlaceOfBirthHospital != null)
                comboBoxHospitals.Text = obj.PlaceOfBirthHospital;
            // Each place-of-birth checkbox maps to one flag; the box named LaborOther holds
            // PlaceOfBirthMaternityWard, and fillDataObj uses the same pairing in reverse.
            checkBoxLaborClinic.Checked = obj.PlaceOfBirthClinic;
            checkBoxLaborOther.Checked = obj.PlaceOfBirthMaternityWard;
            checkBoxLaborAtHome.Checked = obj.PlaceOfBirthHome;
            checkBoxSignOut24hr.Checked = obj.Hospitalised_24_hours;
            checkBoxSignOut6hr.Checked = obj.Hospitalised_6_hours;
            checkBoxSignOut2_3days.Checked = obj.Hospitalised_2_3_days;
            checkBoxSignOut4_6days.Checked = obj.Hospitalised_4_6_days;
            checkBoxSignOutOver6days.Checked = obj.Hospitalised_over_6_days;
            checkBoxExaminationsIA.Checked = obj.ObservationsIA;
            checkBoxExaminationReferred.Checked = obj.ObservationsReferred;
            textBoxExaminationComments.Text = obj.ObservationComments;
            checkBoxNutritionIA.Checked = obj.NutritionIA;
            checkBoxNutritionSupplementMME.Checked = obj.NutritionPartialMME;
            checkBoxNutritionOnlyMME.Checked = obj.NutritionOnlyMME;
            checkBoxNutritionEatingDisorder.Checked = obj.NutritionProblems;
            checkBoxNutritionOther.Checked = obj.NutritionOther;
            checkBoxNutritionReferred.Checked = obj.NutritionReferred;
            textBoxNutritionComments.Text = obj.NutritionComments;
            checkBoxParentChildIA.Checked = obj.ContactIA;
            checkBoxParentChildCare.Checked = obj.ContactCare;
            checkBoxParentChildActivities.Checked = obj.ContactActivitiesAndTending;
            checkBoxParentChildSignals.Checked = obj.ContactUnderstandsSignals;
            checkBoxParentChildReferred.Checked = obj.ContactReferred;
            checkBoxParentChildOther.Checked = obj.ContactOther;
            textBoxParentChildComments.Text = obj.ContactComments;
            checkBoxSignalsIA.Checked = obj.SignalIA;
            checkBoxSignalDayRythm.Checked = obj.SignalDayRythm;
            checkBoxSignalSleep.Checked = obj.SignalSleep;
            checkBoxSignalCrying.Checked = obj.SignalCrying;
            checkBoxSignalIrritable.Checked = obj.SignalIrritable;
            checkBoxSignalOther.Checked = obj.SignalOther;
            textBoxSignalComments.Text = obj.SignalComments;
            checkBoxSignalReferred.Checked = obj.SignalReferred;
        }

        internal void initializeGUI()
        {
            // A new entry starts with today's date as the visitation date before the
            // presence-related fields are handled.
            simpleDateTimePickerVisitationDate.Value = DateTime.Today;
            ensureMotherFatherInformationClearedIfNotPresent();
        }

        /// <summary>
        /// Overwrites every schema field on the passed object from the controls and returns the
        /// same instance, so the caller's object is changed in place. No validation happens here;
        /// call IsValid first if incomplete data must not reach the object.
        /// </summary>
        internal JournalSchemaEstablishingVisitationDataObject fillDataObj(JournalSchemaEstablishingVisitationDataObject obj)
        {
            // establishing visitation
            obj.VisitationDate = simpleDateTimePickerVisitationDate.Value;
            obj.PresentMother =  checkBoxMotherPresent.Checked ;
            obj.PresentFather =  checkBoxFatherPresent.Checked ;
            obj.PresentOther =  checkBoxOthersPresent.Checked ;
            obj.PregnancyIA =  checkBoxPregnancyIA.Checked ;
            obj.PregnancyComplications =  checkBoxPregnancyComplications.Checked ;
            obj.PregnancyOther =  checkBoxPregnancyOther.Checked ;
            obj.PregnancyParentsExperience =  checkBoxPregnancyParents.Checked ;
            obj.PregnancyComments =  textBoxPregnancyComments.Text ;
            obj.BirthIA =  checkBoxBirthIA.Checked ;
            obj.BirthComplications =  checkBoxBirthComplications.Checked ;
            obj.BirthOther =  checkBoxBirthOther.Checked ;
            obj.BirthParentsExperience =  checkBoxBirthParents.Checked ;
            obj.BirthComments =  textBoxBirthComments.Text ;
            // Takes the combo box text as typed or selected, so an empty text is stored as an
            // empty string rather than null.
            obj.PlaceOfBirthHospital =  comboBoxHospitals.Text ;
            obj.PlaceOfBirthClinic =  checkBoxLaborClinic.Checked ;
            // The LaborOther checkbox is stored as the maternity ward flag, matching the pairing
            // used in fillGUI.
            obj.PlaceOfBirthMaternityWard =  checkBoxLaborOther.Checked ;
            obj.PlaceOfBirthHome =  checkBoxLaborAtHome.Checked ;
            obj.Hospitalised_24_hours =  checkBoxSignOut24hr.Checked ;
            obj.Hospitalised_6_hours =  checkBoxSignOut6hr.Checked ;
            obj.Hospitalised_2_3_days =  checkBoxSignOut2_3days.Checked ;
            obj.Hospitalised_4_6_days =  checkBoxSignOut4_6days.Checked ;
            obj.Hospitalised_over_6_days =  checkBoxSignOutOver6days.Checked ;
            obj.ObservationsIA =  checkBoxExaminationsIA.Checked ;
            obj.ObservationsReferred =  checkBoxExaminationReferred.Checked ;
            obj.ObservationComments =  textBoxExaminationComments.Text ;
            obj.NutritionIA =  checkBoxNutritionIA.Checked ;
            obj.NutritionPartialMME =  checkBoxNutritionSupplementMME.Checked ;
            obj.NutritionOnlyMME =  checkBoxNutritionOnlyMME.Checked ;
            obj.NutritionProblems =  checkBoxNutritionEatingDisorder.Checked ;
            obj.NutritionOther =  checkBoxNutritionOther.Checked ;
            obj.NutritionReferred =  checkBoxNutritionReferred.Checked ;
            obj.NutritionComments =  textBoxNutritionComments.Text ;
            obj.ContactIA =  checkBoxParentChildIA.Checked ;
            obj.ContactCare =  checkBoxParentChildCare.Checked ;
            obj.ContactActivitiesAndTending =  checkBoxParentChildActivities.Checked ;
            obj.ContactUnderstandsSignals =  checkBoxParentChildSignals.Checked ;
            obj.ContactReferred =  checkBoxParentChildReferred.Checked ;
            obj.ContactOther =  checkBoxParentChildOther.Checked ;
            obj.ContactComments =  textBoxParentChildComments.Text ;
            obj.SignalIA =  checkBoxSignalsIA.Checked ;
            obj.SignalDayRythm =  checkBoxSignalDayRythm.Checked ;
            obj.SignalSleep =  checkBoxSignalSleep.Checked ;
            obj.SignalCrying =  checkBoxSignalCrying.Checked ;
            obj.SignalIrritable =  checkBoxSignalIrritable.Checked ;
            obj.SignalOther =  checkBoxSignalOther.Checked ;
            obj.SignalComments =  textBoxSignalComments.Text ;
            obj.SignalReferred =  checkBoxSignalReferred.Checked ;

            return obj;
        }

        internal bool IsValid()
        {
            // Clears every earlier error first, so at most one error marker, for the first failing
            // section, is visible after each call.
            establishingVisSchemaErrorProvider.Clear();

            // check present checkboxes
            if (!checkBoxMotherPresent.Checked && !checkBoxFatherPresent.Checked && !checkBoxOthersPresent.Checked)
            {
                establishingVisSchemaErrorProvider.SetError(validatingPresentLabel, "Mangler at udfylde");
                return false;
            }

            // A section counts as filled when any of its checkboxes is ticked or its comment box
            // has at least one character; a comment made only of spaces also passes.
            if (!checkBoxPregnancyIA.Checked && !checkBoxPregnancyComplications.Checked && !checkBoxPregnancyParents.Checked 
                && !checkBoxPregnancyOther.Checked && textBoxPregnancyComments.Text.Length == 0)
            {
                establishingVisSchemaErrorProvider.SetError(validatingPregnancytLabel, "Mangler at udfylde");
                return false;
            }

            if (!checkBoxBirthIA.Checked && !checkBoxBirthComplications.Checked && !checkBoxBirthParents.Checked
               && !checkBoxBirthOther.Checked && textBoxBirthComments.Text.Length == 0)
            {
                establishingVisSchemaErrorProvider.SetError(validatingBirthLabel, "Mangler at udfylde");
                return false;
            }

            // Exactly one place of birth can be ticked because of the CheckedChanged handlers;
            // this check only rejects the case where none is ticked.
            if (!checkBoxLaborClinic.Checked && !checkBoxLaborOther.Checked && !checkBoxLaborAtHome.Checked)
            {
                establishingVisSchemaErrorProvider.SetError(validatingBirthplaceLabel, "Mangler at vælge fødselssted");
                return false;
            }

            // Index 0 of the hospital list counts as "no hospital chosen". This check runs for
            // every place of birth, not just the clinic, and shares the birthplace label with the
            // checks around it, so only the message tells them apart.
            if (comboBoxHospitals.SelectedIndex == 0)
            {
                establishingVisSchemaErrorProvider.SetError(validatingBirthplaceLabel, "Mangler at vælge hospital");
                return false;
            }

            //Jeg ved at der findes en nemmere måde til nedenstående, det kender jeg påskyet og ønsket om at have udskrivningstid obligatorisk
            if ( checkBoxLaborClinic.Checked
                && (
                            !checkBoxSignOut6hr.Checked 
                        && !checkBoxSignOut24hr.Checked 
                        && !checkBoxSignOut2_3days.Checked 
                        && !checkBoxSignOut4_6days.Checked 
                        && !checkBoxSignOutOver6days.Checked))
            {
                establishingVisSchemaErrorProvider.SetError(validatingBirthplaceLabel, "Mangler at vælge udskrivstid");
                return false;
            }

            // Ticking the referred box alone does not satisfy this section; either the IA box or
            // some comment text is required.
            if (!checkBoxExaminationsIA.Checked
                && textBoxExaminationComments.Text.Length == 0)
            {
                establishingVisSchemaErrorProvider.SetError(validatingExaminationsIALabel, "Mangler at udfylde");
                return false;
            }

            // The nutrition referred box is not part of this test, so a form with only "referred"
            // ticked still fails here.
            if (!checkBoxNutritionIA.Checked
                && !checkBoxNutritionSupplementMME.Checked
                && !checkBoxNutritionOnlyMME.Checked
                && !checkBoxNutritionEatingDisorder.Checked
                && !checkBoxNutritionOther.Checked
                && textBoxNutritionComments.Text.Length == 0)
            {
                establishingVisSchemaErrorProvider.SetError(validatingNutritionIALabel, "Mangler at udfylde");
                return false;
            }

            // The contact referred box is likewise left out, so one of the listed boxes or a
            // comment is needed.
            if (!checkBoxParentChildIA.Checked
                && !checkBoxParentChildCare.Checked
                && !checkBoxParentChildActivities.Checked
                && !checkBoxParentChildSignals.Checked
                && !checkBoxParentChildOther.Checked
                && textBoxParentChildComments.Text.Length == 0)
            {
                establishingVisSchemaErrorProvider.SetError(validatingChildIALabel, "Mangler at udfylde");
                return false;
            }

            // This is the last check; reaching the return below means every section passed and no
            // error marker is set.
            if (!checkBoxSignalsIA.Checked
                && !checkBoxSignalDayRythm.Checked
                && !checkBoxSignalSleep.Checked
                && !checkBoxSignalCrying.Checked
                && !checkBoxSignalIrritable.Checked
                && !checkBoxSignalOther.Checked
                && textBoxSignalComments.Text.Length == 0)
            {
                establishingVisSchemaErrorProvider.SetError(validatingSignalsIALabel, "Mangler at udfylde");
                return false;
            }
            return true;
        }

        /// <summary>
        /// Runs the whole validation only to show or clear the error markers. The result is ignored
        /// and e.Cancel is never set, so focus is never held on the control.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            this.IsValid();
        }

        /// <summary>
        /// Blanks the text of each validating label, leaving the labels only as anchors where the
        /// error provider places its icons.
        /// </summary>
        private void setValidatingLabels()
        {
            validatingBirthLabel.Text = "";
            validatingPregnancytLabel.Text = "";
            validatingPresentLabel.Text = "";
            validatingBirthplaceLabel.Text = "";
            validatingChildIALabel.Text = "";
            validatingExaminationsIALabel.Text = "";
            validatingNutritionIALabel.Text = "";
            validatingSignalsIALabel.Text = "";
        }


        /// <summary>
        /// True when any of the four referred boxes is ticked. The non-short-circuit | reads all
        /// four boxes, which gives the same result as || here.
        /// </summary>
        internal bool IsReferred()
        {
            if (checkBoxExaminationReferred.Checked
                | checkBoxNutritionReferred.Checked
                | checkBoxParentChildReferred.Checked
                | checkBoxSignalReferred.Checked)
                return true;
            return false;
        }

        private void checkBoxPregnancyIA_CheckedChanged(object sender, EventArgs e)
        {
            // The sender is cast to the project's own CheckBox type, so attaching this handler to
            // any other control would throw an InvalidCastException.
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Ticking IA unchecks and disables the other pregnancy options and empties the
            // comment. Setting Text to null on a TextBox leaves an empty string, which IsValid
            // treats as no comment.
            if (checkBoxSender.Checked)
            {
                checkBoxPregnancyComplications.Checked = false;
                checkBoxPregnancyComplications.Enabled = false;

                checkBoxPregnancyParents.Checked = false;
                checkBoxPregnancyParents.Enabled = false;

                checkBoxPregnancyOther.Checked = false;
                checkBoxPregnancyOther.Enabled = false;

                textBoxPregnancyComments.Text = null;
                textBoxPregnancyComments.Enabled = false;
            }
            else
            {
                // Unticking IA only re-enables the inputs; the values cleared earlier are not
                // restored.
                checkBoxPregnancyComplications.Enabled = true;

                checkBoxPregnancyParents.Enabled = true;

                checkBoxPregnancyOther.Enabled = true;

                textBoxPregnancyComments.Enabled = true;
            }
        }

        private void checkBoxBirthIA_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Birth section follows the same rule as pregnancy: IA excludes every other birth
            // option and the comment.
            if (checkBoxSender.Checked)
            {
                checkBoxBirthComplications.Checked = false;
                checkBoxBirthComplications.Enabled = false;

                checkBoxBirthParents.Checked = false;
                checkBoxBirthParents.Enabled = false;

                checkBoxBirthOther.Checked = false;
                checkBoxBirthOther.Enabled = false;

                textBoxBirthComments.Text = null;
                textBoxBirthComments.Enabled = false;
            }
            else
            {
                checkBoxBirthComplications.Enabled = true;

                checkBoxBirthParents.Enabled = true;

                checkBoxBirthOther.Enabled = true;

                textBoxBirthComments.Enabled = true;
            }
        }  
        
        private void checkBoxLaborClinic_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Ticking the clinic unchecks the other two places and enables the discharge-time
            // boxes. Any discharge choices made earlier stay as they were.
            if (checkBoxSender.Checked)
            {
                checkBoxLaborAtHome.Checked = false;
                checkBoxLaborOther.Checked = false;
                ToggleSignOutControls(true);
            }
            else
            {
                // Unticking the clinic, directly or when another place is chosen, disables and
                // clears all discharge-time boxes.
                ToggleSignOutControls(false);
            }
        }

        private void checkBoxLaborOther_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Choosing maternity ward unchecks home and clinic and turns off discharge times.
            // Unticking this box changes nothing else, so no place may be selected afterwards.
            if (checkBoxSender.Checked)
            {
                checkBoxLaborAtHome.Checked = false;
                checkBoxLaborClinic.Checked = false;
                ToggleSignOutControls(false);
            }
        }

        private void checkBoxLaborAtHome_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Choosing home birth mirrors the maternity ward handler, keeping the three places
            // mutually exclusive.
            if (checkBoxSender.Checked)
            {
                checkBoxLaborOther.Checked = false;
                checkBoxLaborClinic.Checked = false;
                ToggleSignOutControls(false);
            }
        }

        /// <summary>
        /// Enables or disables the five discharge-time boxes together. Disabling also unchecks
        /// them, so no hidden discharge time reaches fillDataObj, while enabling leaves their
        /// checked state untouched.
        /// </summary>
        private void ToggleSignOutControls(bool isEnabled) 
        {
            checkBoxSignOut6hr.Enabled = isEnabled;
            checkBoxSignOut24hr.Enabled = isEnabled;
            checkBoxSignOut2_3days.Enabled = isEnabled;
            checkBoxSignOut4_6days.Enabled = isEnabled;
            checkBoxSignOutOver6days.Enabled = isEnabled;
            if (!isEnabled)
            {
                checkBoxSignOut6hr.Checked = false;
                checkBoxSignOut24hr.Checked = false;
                checkBoxSignOut2_3days.Checked = false;
                checkBoxSignOut4_6days.Checked = false;
                checkBoxSignOutOver6days.Checked = false;
            }

        }

        private void checkBoxSignOut6hr_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Ticking one discharge time unchecks the other four, which makes them behave like
            // radio buttons. Unticking it leaves all five clear, which IsValid rejects when the
            // clinic is the place of birth.
            if (checkBoxSender.Checked)
            {
                checkBoxSignOut24hr.Checked = false;
                checkBoxSignOut2_3days.Checked = false;
                checkBoxSignOut4_6days.Checked = false;
                checkBoxSignOutOver6days.Checked = false;
            }
        }

        private void checkBoxSignOut24hr_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Same single-choice rule as the 6-hour box, applied from the 24-hour box.
            if (checkBoxSender.Checked)
            {
                checkBoxSignOut6hr.Checked = false;
                checkBoxSignOut2_3days.Checked = false;
                checkBoxSignOut4_6days.Checked = false;
                checkBoxSignOutOver6days.Checked = false;
            }
        }

        private void checkBoxSignOut2_3days_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Same single-choice rule, applied from the 2-3 day box.
            if (checkBoxSender.Checked)
            {
                checkBoxSignOut6hr.Checked = false;
                checkBoxSignOut24hr.Checked = false;
                checkBoxSignOut4_6days.Checked = false;
                checkBoxSignOutOver6days.Checked = false;
            }
        }

        private void checkBoxSignOut4_6days_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Same single-choice rule, applied from the 4-6 day box.
            if (checkBoxSender.Checked)
            {
                checkBoxSignOut6hr.Checked = false;
                checkBoxSignOut24hr.Checked = false;
                checkBoxSignOut2_3days.Checked = false;
                checkBoxSignOutOver6days.Checked = false;
            }
        }

        private void checkBoxSignOutOver6days_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Same single-choice rule, applied from the over-6-days box.
            if (checkBoxSender.Checked)
            {
                checkBoxSignOut6hr.Checked = false;
                checkBoxSignOut24hr.Checked = false;
                checkBoxSignOut2_3days.Checked = false;
                checkBoxSignOut4_6days.Checked = false;
            }
        }

        private void checkBoxExaminationsIA_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Ticking IA empties and disables the examination comment and unchecks referred. The
            // referred box itself stays enabled, so it can be ticked again afterwards.
            if (checkBoxSender.Checked)
            {
                textBoxExaminationComments.Text = null;
                textBoxExaminationComments.Enabled = false;
                checkBoxExaminationReferred.Checked = false;
            }
            else
            {
                textBoxExaminationComments.Enabled = true;
            }
        }

        private void checkBoxNutritionIA_CheckedChanged(object sender, EventArgs e)
        {
            PrireRel.ObdeRa.Controls.CheckBox checkBoxSender = (PrireRel.ObdeRa.Controls.CheckBox)sender;

            // Ticking IA clears and disables every other nutrition option and the comment, and
            // unchecks referred without disabling it.
            if (checkBoxSender.Checked)
            {
                checkBoxNutritionSupplementMME.Checked = false;
                checkBoxNutritionSupplementMME.Enabled = false;

                checkBoxNutritionOnlyMME.Checked = false;
                checkBoxNutritionOnlyMME.Enabled = false;

                checkBoxNutritionEatingDisorder.Checked = false;
                checkBoxNutritionEatingDisorder.Enabled = false;

                checkBoxNutritionOther.Checked = false;
                checkBoxNutritionOther.Enabled = false;

                textBoxNutritionComments.Text = null;
                textBoxNutritionComments.Enabled = false;

                checkBoxNutritionReferred.Checked = false;
            }
            else
            {
                // Unticking IA re-enables the options and comment but leaves the referred box and
                // all cleared values as they are.
                checkBoxNutritionSupplementMME.Enabled = true;

                checkBoxNutritionOnlyMME.Enabled = true;

                checkBoxNutritionEatingDisorder.Enabled = true;

                checkBoxNutritionOther.Enabled = true;

                textBoxNutritionComments.Enabled = true;
            }
        }
    }
}
