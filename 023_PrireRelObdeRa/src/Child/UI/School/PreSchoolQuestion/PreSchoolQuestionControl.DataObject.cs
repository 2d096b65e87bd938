/*
 * Moves a pre-school question schema between this control's widgets and a
 * PreSchoolQuestionDataObject, in both directions. fillGUI loads a stored object into the labels,
 * checkboxes and text boxes. It also looks up the creating and last-changing dentists through
 * DataManagerFactory.personDataManager to show their initials. fillDataObj does the reverse,
 * writing the widgets back into a caller-supplied object and returning it. initializeGUI prepares
 * a blank entry, and IsValid checks the two "who" text boxes. The Save and ContentChanged events
 * relay the save button and guiWatcher1 to subscribers, which can then call
 * ConfigureSchemaSaveOption to switch the save button on or off.
 */
using System;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.BM.PreSchoolQuestionSchema;

namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolQuestion
{
	/// <summary>
	/// Summary description for PreSchoolQuestionControl.
	/// </summary>
	public partial class PreSchoolQuestionControl : UserControl
    {
        /// <summary>
        /// Initialization of event
        /// </summary>

        internal event EventHandler Save;
        /// <summary>
        /// Raised only from guiWatcher1_ContentChanged, passing the watcher's sender and arguments
        /// through unchanged; Save is raised the same way from the save button's click handler.
        /// </summary>
        internal event EventHandler ContentChanged;

        /// <summary>
        /// Event triggered from sub-controls
        /// </summary>
        private void buttonSave_Click(object sender, EventArgs e)
        {
            // The button, not this control, arrives as the sender, so subscribers that inspect the
            // sender see the button.
            Save(sender, e);
        }

        /// <summary>
        /// Turns the watcher's change notice into this control's own event, so subscribers do not
        /// need to know about guiWatcher1.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ContentChanged(sender, e);
        }

        /// <summary>
        /// Enables the save button exactly when hasContentChanged is true and disables it
        /// otherwise, but only when an object is given; with a null obj the button keeps whatever
        /// Enabled state it already had.
        /// </summary>
        internal void ConfigureSchemaSaveOption(PreSchoolQuestionDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
            {
                if (hasContentChanged)
                {
                    this.buttonSave.Enabled = true;
                }
                else
                {
                    this.buttonSave.Enabled = false;
                }
            }
        }
        /// <summary>
        /// Prepares the form for a new entry: the date picker gets today's date (time at midnight),
        /// and the class level is filled only when the caller supplies one.
        /// </summary>
        internal void initializeGUI(string classLevel)
        {
            simpleDateTimePickerVisitationDate.Value = DateTime.Today;

            // The null test runs first and short-circuits, so Length is never read on null; a null
            // or empty classLevel leaves the text box holding whatever it already showed.
            if (classLevel != null && classLevel.Length > 0 )
            	TextBoxClassLevel.Text = classLevel;		
        }
        /// <summary>
        /// Loads the header labels first, then the questionnaire controls. Called after
        /// initializeGUI, it overwrites that method's today date and class level with the stored
        /// values.
        /// </summary>
        internal void fillGUI(PreSchoolQuestionDataObject obj)
        {
            /* SCHEMA INFO */

            // Get & insert name info for dentist who documented schema
            var dentist = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.SchemaCreatedBy.ToString());
            // A null result means no person matched SchemaCreatedBy. Because the lookup result is
            // cast directly, a non-null object of another type would throw InvalidCastException
            // rather than reach this test.
            if (dentist == null)
            {
                // The missing id is only logged; filling continues so the rest of the form still
                // loads.
                log.Warn("No dentist found for id " + obj.SchemaCreatedBy);
                // Shows "?" for the unknown creator; labelCreatedByValue is not assigned in this
                // branch and keeps its earlier text.
                labelPreSchoolQuestionDocumentedByValue.Text = "?";
            }
            else
            {
                labelPreSchoolQuestionDocumentedByValue.Text = dentist.Initials;
                // The creator's initials appear in two places, so both labels receive the same
                // value.
                labelCreatedByValue.Text = dentist.Initials;
            }

            // insert creation date info
            labelPreSchoolQuestionCreateDateValue.Text = obj.SchemaCreatedDate.ToString("dd-MM-yyyy");
            // All date labels use the same pattern: two-digit day, two-digit month, four-digit
            // year, joined by hyphens, with the time of day dropped.
            labelCreatedDateValue.Text = obj.SchemaCreatedDate.ToString("dd-MM-yyyy");

            // Get and insert name info for dentist who last changed schema
            dentist = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString());
            // The second lookup reuses the variable for the person in DocumentedBy, who is shown
            // as the last changer next to the Documented date.
            if (dentist == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                // As with the creator, an unknown last changer is shown as "?" after the warning
                // is logged.
                labelSchemaLastChangedByValue.Text = "?";
            }
            else
            {
                labelSchemaLastChangedByValue.Text = dentist.Initials;
            }

            // insert last changed schema date info
            labelSchemaLastChangedDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            /* SCHEMA INFO */
            if (obj.SchemaCreatedDate.Date != obj.Documented.Date)
            {
                // The full calendar dates are compared, ignoring the time of day. When the dates
                // differ, the survey section is locked.
                checkBoxSurveyControlNoComments.Enabled = false;
                // Example: created on one day and documented on a later day, the no-comments box
                // is disabled and toggleSurveyControl gets false; created at 09:00 and documented
                // at 15:00 on the same day, nothing happens here. This runs before the survey
                // boxes are filled below, so their stored values still load into the locked
                // controls.
                toggleSurveyControl(false);
            }

            // dato for undersøgelsen/opkaldet
            simpleDateTimePickerVisitationDate.Value = obj.PreSchoolVisitationDate;

            // Each nullable flag is copied only when it holds a value; a null flag leaves the
            // checkbox as it was before the call. Setting Checked moves CheckState to Checked or
            // Unchecked, so a loaded box is no longer Indeterminate when fillDataObj reads it.
            if(!obj.MotherPresent.IsNull)
                checkBoxMotherPresent.Checked   = (bool)obj.MotherPresent;

            if(!obj.FatherPresent.IsNull)
                checkBoxFatherPresent.Checked   = (bool)obj.FatherPresent;

            if(!obj.OthersPresent.IsNull)
                checkBoxOthersPresent.Checked   = (bool)obj.OthersPresent;

            if(!obj.ChildAlone.IsNull)
                checkBoxChildAlone.Checked      = (bool)obj.ChildAlone;           

            // Text values are copied without a null test; a WinForms TextBox shows a null Text as
            // an empty box.
            TextBoxClassLevel.Text    = obj.ClassLevel;         

            // The Yes and No boxes are loaded independently, so the stored flags decide whether
            // one, both or neither appear checked.
            if(!obj.YesPartnerContactPrior.IsNull)
                checkBoxYesPartnerContactPrior.Checked  = (bool)obj.YesPartnerContactPrior;

            if(!obj.NoPartnerContactPrior.IsNull)
                checkBoxNoPartnerContactPrior.Checked   = (bool)obj.NoPartnerContactPrior;
            
            // This text belongs with the Yes box above; IsValid requires it to be non-empty
            // whenever that box is checked.
            textBoxWhoPartnerContactPrior.Text = obj.WhoPartnerContactPrior;

            if(!obj.YesPartnerContactAfter.IsNull)
                checkBoxYesPartnerContactAfter.Checked  = (bool)obj.YesPartnerContactAfter;

            if(!obj.NoPartnerContactAfter.IsNull)
                checkBoxNoPartnerContactAfter.Checked   = (bool)obj.NoPartnerContactAfter;

            textBoxWhoPartnerContactAfter.Text  = obj.WhoPartnerContactAfter;

            // The partner information group is six independent flags plus the free-text comment
            // loaded after them.
            if(!obj.PartnerInformationNoComments.IsNull)
                checkBoxPartnerInformationNoComments.Checked    = (bool)obj.PartnerInformationNoComments;

            if(!obj.PartnerInformationInteraction.IsNull)
                checkBoxPartnerInformationInteraction.Checked   = (bool)obj.PartnerInformationInteraction;

            if(!obj.PartnerInformationSchoolReadiness.IsNull)
                checkBoxPartnerInformationSchoolReadiness.Checked   = (bool)obj.PartnerInformationSchoolReadiness;

            if(!obj.PartnerInformationMotorFunction.IsNull)
                checkBoxPartnerInformationMotorFunction.Checked = (bool)obj.PartnerInformationMotorFunction;

            if(!obj.PartnerInformationLanguage.IsNull)
                checkBoxPartnerInformationLanguage.Checked  = (bool)obj.PartnerInformationLanguage;

            if(!obj.PartnerInformationOther.IsNull)
                checkBoxPartnerInformationOther.Checked = (bool)obj.PartnerInformationOther;

            textBoxPartnerInformationComments.Text  = obj.PartnerInformationComments;

            // The survey group follows the same pattern, with one flag per box and a shared
            // comment text box at the end.
            if(!obj.SurveyControlNoComments.IsNull)
                checkBoxSurveyControlNoComments.Checked = (bool)obj.SurveyControlNoComments;

            if(!obj.SurveyControlFamily.IsNull)
                checkBoxSurveyControlFamily.Checked = (bool)obj.SurveyControlFamily;

            if(!obj.SurveyControlHearing.IsNull)
                checkBoxSurveyControlHearing.Checked        = (bool)obj.SurveyControlHearing;

            if(!obj.SurveyControlMedicine.IsNull)
                checkBoxSurveyControlMedicine.Checked   = (bool)obj.SurveyControlMedicine;

            if(!obj.SurveyControlVaccination.IsNull)
                checkBoxSurveyControlVaccination.Checked    = (bool)obj.SurveyControlVaccination;

            if(!obj.SurveyControlRecreationScheme.IsNull)
                checkBoxSurveyControlRecreationScheme.Checked   = (bool)obj.SurveyControlRecreationScheme;

            if(!obj.SurveyControlIncontinence.IsNull)
                checkBoxSurveyControlIncontinence.Checked   = (bool)obj.SurveyControlIncontinence;

            if(!obj.SurveyControlContactProfessionalGroup.IsNull)
                checkBoxSurveyControlContactProfessionalGroup.Checked   = (bool)obj.SurveyControlContactProfessionalGroup;

			// Loaded like its neighbours: a null value leaves the box untouched.
			if(!obj.SurveyControlChildDevelopmentObservation.IsNull)
				checkBoxSurveyControlChildDevelopmentObservation.Checked   = (bool)obj.SurveyControlChildDevelopmentObservation;


            if(!obj.SurveyControlGrowth.IsNull)
                checkBoxSurveyControlGrowth.Checked = (bool)obj.SurveyControlGrowth;

            if(!obj.SurveyControlAdmissions.IsNull)
                checkBoxSurveyControlAdmissions.Checked = (bool)obj.SurveyControlAdmissions;

            if(!obj.SurveyControlChildHandicaps.IsNull)
                checkBoxSurveyControlChildHandicaps.Checked = (bool)obj.SurveyControlChildHandicaps;

            if(!obj.SurveyControlSight.IsNull)
                checkBoxSurveyControlSight.Checked  = (bool)obj.SurveyControlSight;
            
			if(!obj.SurveyControlFamilyDiseases.IsNull)
				checkBoxSurveyControlFamilyDiseases.Checked  = (bool)obj.SurveyControlFamilyDiseases;

			if(!obj.SurveyControlSmokingInHome.IsNull)
				checkBoxSurveyControlSmokingInHome.Checked  = (bool)obj.SurveyControlSmokingInHome;

            if(!obj.SurveyControlOther.IsNull)
                checkBoxSurveyControlOther.Checked  = (bool)obj.SurveyControlOther;

			if(!obj.SurveyControlAllergies.IsNull)
				checkBoxSurveyControlAllergies.Checked = (bool) obj.SurveyControlAllergies;

			if(!obj.SurveyControlFamilyAllergies.IsNull)
				checkBoxSurveyControlFamilyAllergies.Checked = (bool) obj.SurveyControlFamilyAllergies;


            // This comment text box is filled even when the date comparison above has locked the
            // survey section.
            textBoxSurveyControlComments.Text       = obj.SurveyControlComments;


            // Loner, AtLeastOneFriend, Popular, Bullied and TurnToGrownUps are each stored as
            // three separate False/Partly/True flags rather than one value. Each flag loads on its
            // own, so stored data with two flags set shows two checked boxes.
            if(!obj.LonerFalse.IsNull)
                checkBoxLonerFalse.Checked                  = (bool)obj.LonerFalse;
            
            if(!obj.LonerPartly.IsNull)
                checkBoxLonerPartly.Checked                 = (bool)obj.LonerPartly;

            if(!obj.LonerTrue.IsNull)
                checkBoxLonerTrue.Checked                   = (bool)obj.LonerTrue;


            if(!obj.AtLeastOneFriendFalse.IsNull)
                checkBoxAtLeastOneFriendFalse.Checked       = (bool)obj.AtLeastOneFriendFalse;

            if(!obj.AtLeastOneFriendPartly.IsNull)
                checkBoxAtLeastOneFriendPartly.Checked      = (bool)obj.AtLeastOneFriendPartly;

            if(!obj.AtLeastOneFriendTrue.IsNull)
                checkBoxAtLeastOneFriendTrue.Checked        = (bool)obj.AtLeastOneFriendTrue;


            if(!obj.PopularFalse.IsNull)
                checkBoxPopularFalse.Checked                = (bool)obj.PopularFalse;

            if(!obj.PopularPartly.IsNull)
                checkBoxPopularPartly.Checked               = (bool)obj.PopularPartly;

            if(!obj.PopularTrue.IsNull)
                checkBoxPopularTrue.Checked                 = (bool)obj.PopularTrue;


            if(!obj.BulliedFalse.IsNull)
                checkBoxBulliedFalse.Checked                = (bool)obj.BulliedFalse;

            if(!obj.BulliedPartly.IsNull)
                checkBoxBulliedPartly.Checked               = (bool)obj.BulliedPartly;

            if(!obj.BulliedTrue.IsNull)
                checkBoxBulliedTrue.Checked                 = (bool)obj.BulliedTrue;


            if(!obj.TurnToGrownUpsFalse.IsNull)
                checkBoxTurnToGrownUpsFalse.Checked         = (bool)obj.TurnToGrownUpsFalse;

            if(!obj.TurnToGrownUpsPartly.IsNull)
                checkBoxTurnToGrownUpsPartly.Checked        = (bool)obj.TurnToGrownUpsPartly;

            if(!obj.TurnToGrownUpsTrue.IsNull)
                checkBoxTurnToGrownUpsTrue.Checked          = (bool)obj.TurnToGrownUpsTrue;
   
			// The referral flag uses the same null-skipping rule as the questionnaire flags.
			if(!obj.Referral.IsNull)
				checkBoxReferral.Checked          = (bool)obj.Referral;

			// The free-text child potential field is the last value loaded.
			textBoxChildPotential.Text              = obj.ChildPotential;

        }

        /// <summary>
        /// Fill data object with properties from GUI
        /// </summary>
        /// <param name="obj"></param>
        internal PreSchoolQuestionDataObject fillDataObj(PreSchoolQuestionDataObject obj)
        {            
            // date of examination
            obj.PreSchoolVisitationDate = simpleDateTimePickerVisitationDate.Value;

            // Was mother present?
            if (checkBoxMotherPresent.CheckState != CheckState.Indeterminate)
                obj.MotherPresent = checkBoxMotherPresent.Checked;

            // Was father present?
            if (checkBoxFatherPresent.CheckState != CheckState.Indeterminate)
                obj.FatherPresent = checkBoxFatherPresent.Checked;

            // Were others present?
            if (checkBoxOthersPresent.CheckState != CheckState.Indeterminate)
                obj.OthersPresent = checkBoxOthersPresent.Checked;

            // Was the child alone?
            if (checkBoxChildAlone.CheckState != CheckState.Indeterminate)
                obj.ChildAlone = checkBoxChildAlone.Checked;
            

			// Text fields are written back unconditionally. Reading TextBox.Text returns an empty
			// string rather than null, so a value that was null when loaded comes back as "".
			obj.ClassLevel                          =TextBoxClassLevel.Text;                                                 

            // An Indeterminate box counts as no answer: the property is left exactly as it was, so
            // a null flag stays null. Only Checked or Unchecked overwrite it, as true or false.
            if(checkBoxYesPartnerContactPrior.CheckState != CheckState.Indeterminate)
                obj.YesPartnerContactPrior = checkBoxYesPartnerContactPrior.Checked;

            if(checkBoxNoPartnerContactPrior.CheckState != CheckState.Indeterminate)
                obj.NoPartnerContactPrior = checkBoxNoPartnerContactPrior.Checked;

            // The who-text is saved even when the Yes box is unchecked, so any text left in the
            // box is kept in the object.
            obj.WhoPartnerContactPrior              = textBoxWhoPartnerContactPrior.Text;


            if(checkBoxYesPartnerContactAfter.CheckState != CheckState.Indeterminate)
                obj.YesPartnerContactAfter = checkBoxYesPartnerContactAfter.Checked;

            if(checkBoxNoPartnerContactAfter.CheckState != CheckState.Indeterminate)
                obj.NoPartnerContactAfter = checkBoxNoPartnerContactAfter.Checked;

            // Saved on the same terms as the prior-contact text: always, whatever the Yes box
            // shows.
            obj.WhoPartnerContactAfter              = textBoxWhoPartnerContactAfter.Text;                                           

            // The partner information flags are saved one by one, each under the same
            // Indeterminate rule.
            if(checkBoxPartnerInformationNoComments.CheckState != CheckState.Indeterminate)
                obj.PartnerInformationNoComments = checkBoxPartnerInformationNoComments.Checked;

            if(checkBoxPartnerInformationInteraction.CheckState != CheckState.Indeterminate)
                obj.PartnerInformationInteraction = checkBoxPartnerInformationInteraction.Checked;

            if(checkBoxPartnerInformationSchoolReadiness.CheckState != CheckState.Indeterminate)
                obj.PartnerInformationSchoolReadiness = checkBoxPartnerInformationSchoolReadiness.Checked;

            if(checkBoxPartnerInformationMotorFunction.CheckState != CheckState.Indeterminate)
                obj.PartnerInformationMotorFunction = checkBoxPartnerInformationMotorFunction.Checked;

            if(checkBoxPartnerInformationLanguage.CheckState != CheckState.Indeterminate)
                obj.PartnerInformationLanguage = checkBoxPartnerInformationLanguage.Checked;

            if(checkBoxPartnerInformationOther.CheckState != CheckState.Indeterminate)
                obj.PartnerInformationOther = checkBoxPartnerInformationOther.Checked;

            obj.PartnerInformationComments          = textBoxPartnerInformationComments.Text;


            // The survey flags are read even if fillGUI locked the section. Enabled does not
            // affect Checked, so locked boxes write back the values they were loaded with unless
            // something else changed them.
            if(checkBoxSurveyControlNoComments.CheckState != CheckState.Indeterminate)
                obj.SurveyControlNoComments = checkBoxSurveyControlNoComments.Checked;

            if(checkBoxSurveyControlFamily.CheckState != CheckState.Indeterminate)
                obj.SurveyControlFamily = checkBoxSurveyControlFamily.Checked;

            if(checkBoxSurveyControlHearing.CheckState != CheckState.Indeterminate)
                obj.SurveyControlHearing = checkBoxSurveyControlHearing.Checked;

            if(checkBoxSurveyControlMedicine.CheckState != CheckState.Indeterminate)
                obj.SurveyControlMedicine = checkBoxSurveyControlMedicine.Checked;

            if(checkBoxSurveyControlVaccination.CheckState != CheckState.Indeterminate)
                obj.SurveyControlVaccination = checkBoxSurveyControlVaccination.Checked;

            if(checkBoxSurveyControlRecreationScheme.CheckState != CheckState.Indeterminate)
                obj.SurveyControlRecreationScheme = checkBoxSurveyControlRecreationScheme.Checked;

            if(checkBoxSurveyControlIncontinence.CheckState != CheckState.Indeterminate)
                obj.SurveyControlIncontinence = checkBoxSurveyControlIncontinence.Checked;

            if(checkBoxSurveyControlContactProfessionalGroup.CheckState != CheckState.Indeterminate)
                obj.SurveyControlContactProfessionalGroup = checkBoxSurveyControlContactProfessionalGroup.Checked;

            if (checkBoxSurveyControlChildDevelopmentObservation.CheckState != CheckState.Indeterminate)
				obj.SurveyControlChildDevelopmentObservation = checkBoxSurveyControlChildDevelopmentObservation.Checked;

            if(checkBoxSurveyControlGrowth.CheckState != CheckState.Indeterminate)
                obj.SurveyControlGrowth = checkBoxSurveyControlGrowth.Checked;

            if(checkBoxSurveyControlAdmissions.CheckState != CheckState.Indeterminate)
                obj.SurveyControlAdmissions = checkBoxSurveyControlAdmissions.Checked;

            if(checkBoxSurveyControlChildHandicaps.CheckState != CheckState.Indeterminate)
                obj.SurveyControlChildHandicaps = checkBoxSurveyControlChildHandicaps.Checked;

            if(checkBoxSurveyControlSight.CheckState != CheckState.Indeterminate)
                obj.SurveyControlSight = checkBoxSurveyControlSight.Checked;

			if(checkBoxSurveyControlFamilyDiseases.CheckState != CheckState.Indeterminate)
				obj.SurveyControlFamilyDiseases = checkBoxSurveyControlFamilyDiseases.Checked;

			if(checkBoxSurveyControlSmokingInHome.CheckState != CheckState.Indeterminate)
				obj.SurveyControlSmokingInHome = checkBoxSurveyControlSmokingInHome.Checked;

            if(checkBoxSurveyControlOther.CheckState != CheckState.Indeterminate)
                obj.SurveyControlOther = checkBoxSurveyControlOther.Checked;

			if(checkBoxSurveyControlAllergies.CheckState != CheckState.Indeterminate)
				obj.SurveyControlAllergies = checkBoxSurveyControlAllergies.Checked;

			if(checkBoxSurveyControlFamilyAllergies.CheckState != CheckState.Indeterminate)
				obj.SurveyControlFamilyAllergies = checkBoxSurveyControlFamilyAllergies.Checked;

            // Copied after all the survey flags, always, like the other free-text fields.
            obj.SurveyControlComments               = textBoxSurveyControlComments.Text;
            

            // Each flag of a False/Partly/True triplet is written separately; no check here stops
            // more than one of the three from being true.
            if(checkBoxLonerFalse.CheckState != CheckState.Indeterminate)
                obj.LonerFalse = checkBoxLonerFalse.Checked;

            if(checkBoxLonerPartly.CheckState != CheckState.Indeterminate)
                obj.LonerPartly = checkBoxLonerPartly.Checked;

            if(checkBoxLonerTrue.CheckState != CheckState.Indeterminate)
                obj.LonerTrue = checkBoxLonerTrue.Checked;


            if(checkBoxAtLeastOneFriendFalse.CheckState != CheckState.Indeterminate)
                obj.AtLeastOneFriendFalse = checkBoxAtLeastOneFriendFalse.Checked;

            if(checkBoxAtLeastOneFriendPartly.CheckState != CheckState.Indeterminate)
                obj.AtLeastOneFriendPartly = checkBoxAtLeastOneFriendPartly.Checked;

            if(checkBoxAtLeastOneFriendTrue.CheckState != CheckState.Indeterminate)
                obj.AtLeastOneFriendTrue = checkBoxAtLeastOneFriendTrue.Checked;


            if(checkBoxPopularFalse.CheckState != CheckState.Indeterminate)
                obj.PopularFalse = checkBoxPopularFalse.Checked;

            if(checkBoxPopularPartly.CheckState != CheckState.Indeterminate)
                obj.PopularPartly = checkBoxPopularPartly.Checked;

            if(checkBoxPopularTrue.CheckState != CheckState.Indeterminate)
                obj.PopularTrue = checkBoxPopularTrue.Checked;


            if(checkBoxBulliedFalse.CheckState != CheckState.Indeterminate)
                obj.BulliedFalse = checkBoxBulliedFalse.Checked;

            if(checkBoxBulliedPartly.CheckState != CheckState.Indeterminate)
                obj.BulliedPartly = checkBoxBulliedPartly.Checked;

            if(checkBoxBulliedTrue.CheckState != CheckState.Indeterminate)
                obj.BulliedTrue = checkBoxBulliedTrue.Checked;


            if(checkBoxTurnToGrownUpsFalse.CheckState != CheckState.Indeterminate)
                obj.TurnToGrownUpsFalse = checkBoxTurnToGrownUpsFalse.Checked;

            if(checkBoxTurnToGrownUpsPartly.CheckState != CheckState.Indeterminate)
                obj.TurnToGrownUpsPartly = checkBoxTurnToGrownUpsPartly.Checked;

            if(checkBoxTurnToGrownUpsTrue.CheckState != CheckState.Indeterminate)
                obj.TurnToGrownUpsTrue = checkBoxTurnToGrownUpsTrue.Checked;

			// The referral flag follows the same rule: an Indeterminate box leaves the stored
			// value unchanged.
			if(checkBoxReferral.CheckState != CheckState.Indeterminate)
				obj.Referral = checkBoxReferral.Checked;

            // Last field copied; after this the object holds every value the form shows.
            obj.ChildPotential                      = textBoxChildPotential.Text;               
            
            // The same instance that was passed in is returned, now changed, so the caller's
            // reference and the returned one are the same object.
            return obj;
        }
        /// <summary>
        /// Checks only the two "who" fields, prior contact first, and returns at the first failure,
        /// so each call sets at most one new error.
        /// </summary>
        internal bool IsValid()
        {
            if (this.checkBoxYesPartnerContactPrior.Checked)
            {

                // Only emptiness is tested, so text made only of spaces has a length above zero
                // and passes.
                if (this.textBoxWhoPartnerContactPrior.Text == null || this.textBoxWhoPartnerContactPrior.Text.Length == 0)
                {
                    // The error is attached to validatingPartnerBeforeLabel rather than to the
                    // text box, so the ErrorProvider marker appears beside that label.
                    preschoolQuestionErrorProvider.SetError(this.validatingPartnerBeforeLabel, "Mangler at udfylde");
                    return false;
                }

            }

            // Reached only when the prior-contact check passed or did not apply.
            if (this.checkBoxYesPartnerContactAfter.Checked)
            {

                if (this.textBoxWhoPartnerContactAfter.Text == null || this.textBoxWhoPartnerContactAfter.Text.Length == 0)
                {
                    // Same message as the prior check, attached to the after-contact label.
                    preschoolQuestionErrorProvider.SetError(this.validatingPartnerAfterLabel, "Mangler at udfylde");
                    return false;
                }

            }

            // True when neither Yes box is checked, or when each checked Yes box has non-empty who
            // text.
            return true;
        }
    }
}
