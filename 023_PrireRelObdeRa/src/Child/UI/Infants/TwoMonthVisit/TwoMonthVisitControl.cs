/*
 * Implements the editing side of a two-month visit journal form, built on the designer layout.
 * fillGUI copies a JournalSchemaTwoToThreeMonthVisitDataObject into the check boxes and text
 * boxes, and fillDataObj copies the controls back into an object the caller supplies. IsValid
 * decides whether the form may be saved, and IsReferred tells the caller whether any section was
 * marked as referred. The change handlers keep each section consistent: a "no comments" box clears
 * and locks that section's inputs, and a section's referred box is enabled only while the section
 * holds content. Saving and change tracking are not done here; the control raises Save and
 * ContentChanged, and the owner calls ConfigureSchemaSaveOption to switch the save button.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.General;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Child.BM.TwoToThreeMonthVisitSchema;
using PrireRel.Controls;
using PrireRel.ObdeRa.Framework;
using log4net;
using System.Reflection;

namespace PrireRel.ObdeRa.Child.UI.Infants.TwoMonthVisit
{
    public partial class TwoMonthVisitControl : System.Windows.Forms.UserControl
    {
        #region Member Variables

        /// <summary>
        /// One logger shared by every instance, named after the declaring type so its output can be
        /// filtered by class.
        /// </summary>
        private static ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Raised when the save button is clicked; the owner performs the actual save, typically
        /// after calling IsValid and fillDataObj.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Raised whenever the GUI watcher reports that a watched input changed, so the owner can
        /// track unsaved edits and update the save button.
        /// </summary>
        internal event EventHandler ContentChanged;

        #endregion

        #region Constructors

        /// <summary>
        /// Builds the layout first, because the steps after it assign to controls that
        /// InitializeComponent creates.
        /// </summary>
        public TwoMonthVisitControl()
        {
            InitializeComponent();
            // The designer gives each validating label the text "A"; blanking them leaves them as
            // invisible anchors where the error provider draws its icon.
            this.setValidatingLabels();

            this.labelctrlTwoMonthVisitD.Text = SchemaUIHelper.SchemaTextB1;

        }

        #endregion

        #region Button Handlers

        /// <summary>
        /// Only forwards the click with the original sender and arguments; no data is read from the
        /// controls here.
        /// </summary>
        private void buttonctrlTwoMonthVisitSave_Click(object sender, EventArgs e)
        {
            Save(sender, e);
        }

        #endregion

        #region Methods

        /// <summary>
        /// The designer subscribes this to guiWatcher1.ContentChanged, so every control registered
        /// with SetNotifyOnChange ends up raising this control's ContentChanged.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ContentChanged(sender, e);
        }

        /// <summary>
        /// Decides whether the save button is enabled. The unbraced ifs pair each else with the
        /// nearest if. With a null obj (a record not yet stored) the button follows
        /// hasContentChanged. With an existing obj, UIHelper.AllowJournalEdit(obj.Documented) must
        /// allow editing, otherwise the button stays disabled whatever has changed; if editing is
        /// allowed, the button again follows hasContentChanged.
        /// </summary>
        internal void ConfigureSchemaSaveOption(JournalSchemaTwoToThreeMonthVisitDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
                if (UIHelper.AllowJournalEdit(obj.Documented))
                    if (hasContentChanged)
                        this.buttonctrlTwoMonthVisitSave.Enabled = true;
                    else
                        this.buttonctrlTwoMonthVisitSave.Enabled = false;
                else
                    this.buttonctrlTwoMonthVisitSave.Enabled = false;
            else
                this.buttonctrlTwoMonthVisitSave.Enabled = hasContentChanged;
        }

        /// <summary>
        /// Loads a stored record into the controls. Assigning Checked and Text fires the same
        /// CheckedChanged and TextChanged handlers that user edits fire, so the order of
        /// assignments inside each section matters.
        /// </summary>
        internal void fillGUI(JournalSchemaTwoToThreeMonthVisitDataObject obj)
        {
            // Resolves the documenting person by the id's string form and casts the result to
            // DentistObject; its initials are shown as the creator.
            DentistObject dentist = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString());
            if (dentist != null)
                this.labelctrlTwoMonthVisitCreatorValue.Text = dentist.Initials;
            else
            {
                // A missing person does not stop loading: a warning is logged and "?" is shown in
                // place of the initials.
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                this.labelctrlTwoMonthVisitCreatorValue.Text = "?";
            }
            // Shows the documented timestamp as day-month-year, for example 05-03-2010, matching
            // the "DD-MM-ÅÅÅÅ" placeholder set by the designer.
            this.labelctrlTwoMonthVisitCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            this.simpleDateTimePickerctrlEightMonthVisitationdate.Value = obj.Visitationsdato;
            this.checkBoxctrlTwoMonthVisitationMotherPresent.Checked = obj.TilstedeVedVisitationMor;
            this.checkBoxctrlTwoMonthVisitationFatherPresent.Checked = obj.TilstedeVedVisitationFar;
            this.checkBoxctrlTwoMonthVisitationOthersPresent.Checked = obj.TilstedeVedVisitationAndre;

            // The "nothing to comment" box is set before its text, so its handler clears and
            // disables the text box first, and the stored comment is then written over that.
            this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.Checked = obj.SidenSidstIngenBemaerkninger;
            this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Text = obj.SidenSidstBemaerkning;
            this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Checked = obj.UsOgObs_IngenBemaerkninger;
            this.textBoxctrlTwoMonthVisitExaminationObservationComments.Text = obj.UsOgObsBemaerkning;
            // Each referred box is set last in its section. Setting the section's text or check
            // boxes can run a *_Changed handler that unchecks the referred box, so assigning it
            // afterwards keeps the stored value.
            this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Checked = obj.UsOgObs_Henvist;

            // Checking the nutrition "no comment" box first clears and disables the four options
            // and the comment; the stored values below are then applied on top.
            this.checkBoxctrlTwoMonthVisitNutritrionNoComment.Checked = obj.ErnaeringOgSpisning_IngenBemaerkninger;
            this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Checked = obj.ErnaeringOgSpisning_TilskudAfMME;
            this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Checked = obj.ErnaeringOgSpisning_UdelukkendeMME;
            this.checkBoxctrlTwoMonthVisitNutritionProblems.Checked = obj.ErnaeringOgSpisning_ProblemerMedSpisning;
            this.checkBoxctrlTwoMonthVisitNutritionOther.Checked = obj.ErnaeringOgSpisning_Andet;
            this.textBoxctrlTwoMonthVisitNutritionComments.Text = obj.ErnaeringOgSpisningBemaerkning;
            this.checkBoxctrlTwoMonthVisitNutritionReferred.Checked = obj.ErnaeringOgSpisning_Henvist;

            // The parent-child section follows the same pattern: the "no comment" box first, then
            // the options, the comment and finally the referred box.
            this.checkBoxctrlTwoMonthVisitParentChildNoComment.Checked = obj.KontaktOgSamspil_IngenBemaerkninger;
            this.checkBoxctrlTwoMonthVisitParentCare.Checked = obj.KontaktOgSamspil_BarnetsPasningOgPleje;
            // The check box to property pairing here must stay identical to the one in
            // fillDataObj, or a load followed by a save would move answers between fields.
            this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Checked = obj.KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov;
            this.checkBoxctrlTwoMonthVisitParentsSiblings.Checked = obj.KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner;
            this.checkBoxctrlTwoMonthVisitParentsOther.Checked = obj.KontaktOgSamspil_Andet;
            this.textBoxctrlTwoMonthVisitParentComments.Text = obj.KontaktOgSamspilBemaerkning;
            this.checkBoxctrlTwoMonthVisitParentReferred.Checked = obj.KontaktOgSamspil_Henvist;

            this.checkBoxctrlTwoMonthVisitChildNoComments.Checked = obj.SignalerOgReaktioner_IngenBemaerkninger;
            this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Checked = obj.SignalerOgReaktioner_DoegnRytme;
            this.checkBoxctrlTwoMonthVisitSignalSleep.Checked = obj.SignalerOgReaktioner_Soevn;
            this.checkBoxctrlTwoMonthVisitSignalCrying.Checked = obj.SignalerOgReaktioner_UroGraad;
            this.checkBoxctrlTwoMonthVisitSignalIrritable.Checked = obj.SignalerOgReaktioner_Pirrelig;
            this.checkBoxctrlTwoMonthVisitSignalSad.Checked = obj.SignalerOgReaktioner_Trist;
            this.checkBoxctrlTwoMonthVisitSignalOther.Checked = obj.SignalerOgReaktioner_Andet;
            this.textBoxctrlTwoMonthVisitSignalComments.Text = obj.SignalerOgReaktionerBemaerkning;
            this.checkBoxctrlTwoMonthVisitSignalReferred.Checked = obj.SignalerOgReaktioner_Henvist;

            // The health section has only a "no comment" box, a comment and a referred box; the
            // referred box is enabled only by non-empty comment text.
            this.checkBoxctrlTwoMonthVisitHealthNoComment.Checked = obj.KontaktMedBarnet_IngenBemaerkninger;
            this.textBoxctrlTwoMonthVisitHealthComments.Text = obj.KontaktMedBarnetBemaerkning;
            this.checkBoxctrlTwoMonthVisitHealthReferred.Checked = obj.KontaktMedBarnet_Henvist;
        }

        /// <summary>
        /// Writes the current control state into the given object and returns that same object, so
        /// the caller may pass a new or an already loaded record. Fields without a control, such as
        /// the documenting person and date, are left untouched.
        /// </summary>
        internal JournalSchemaTwoToThreeMonthVisitDataObject fillDataObj(JournalSchemaTwoToThreeMonthVisitDataObject obj)
        {
            // The visit date comes from the date picker; initializeGUI sets it to today for a new
            // record.
            obj.Visitationsdato = this.simpleDateTimePickerctrlEightMonthVisitationdate.Value;
            obj.TilstedeVedVisitationMor = this.checkBoxctrlTwoMonthVisitationMotherPresent.Checked;
            obj.TilstedeVedVisitationFar = this.checkBoxctrlTwoMonthVisitationFatherPresent.Checked;
            obj.TilstedeVedVisitationAndre = this.checkBoxctrlTwoMonthVisitationOthersPresent.Checked;
            
            obj.SidenSidstIngenBemaerkninger = this.checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment.Checked;
            // A text box cleared by its "no comment" handler holds an empty string, so an empty
            // string, not null, is stored for such a comment.
            obj.SidenSidstBemaerkning = this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Text;
            obj.UsOgObs_IngenBemaerkninger = this.checkBoxctrlTwoMonthVisitExaminationObservationNoComments.Checked;
            obj.UsOgObsBemaerkning = this.textBoxctrlTwoMonthVisitExaminationObservationComments.Text;
            obj.UsOgObs_Henvist = this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Checked;

            obj.ErnaeringOgSpisning_IngenBemaerkninger = this.checkBoxctrlTwoMonthVisitNutritrionNoComment.Checked;
            obj.ErnaeringOgSpisning_TilskudAfMME = this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Checked;
            obj.ErnaeringOgSpisning_UdelukkendeMME = this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Checked;
            obj.ErnaeringOgSpisning_ProblemerMedSpisning = this.checkBoxctrlTwoMonthVisitNutritionProblems.Checked;
            obj.ErnaeringOgSpisning_Andet = this.checkBoxctrlTwoMonthVisitNutritionOther.Checked;
            obj.ErnaeringOgSpisningBemaerkning = this.textBoxctrlTwoMonthVisitNutritionComments.Text;
            obj.ErnaeringOgSpisning_Henvist = this.checkBoxctrlTwoMonthVisitNutritionReferred.Checked;

            // Mirrors the parent-child block of fillGUI field for field, including the pairing of
            // the two understanding check boxes.
            obj.KontaktOgSamspil_IngenBemaerkninger = this.checkBoxctrlTwoMonthVisitParentChildNoComment.Checked;
            obj.KontaktOgSamspil_BarnetsPasningOgPleje = this.checkBoxctrlTwoMonthVisitParentCare.Checked;
            obj.KontaktOgSamspil_ForstaaelseOgHandlingPaaBarnetsSignalerOgBehov = this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Checked;
            obj.KontaktOgSamspil_ForstaaelseOgHandlingPaaSoeskendesReaktioner = this.checkBoxctrlTwoMonthVisitParentsSiblings.Checked;
            obj.KontaktOgSamspil_Andet = this.checkBoxctrlTwoMonthVisitParentsOther.Checked;
            obj.KontaktOgSamspilBemaerkning = this.textBoxctrlTwoMonthVisitParentComments.Text;
            obj.KontaktOgSamspil_Henvist = this.checkBoxctrlTwoMonthVisitParentReferred.Checked;

            obj.SignalerOgReaktioner_IngenBemaerkninger = this.checkBoxctrlTwoMonthVisitChildNoComments.Checked;
            obj.SignalerOgReaktioner_DoegnRytme = this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Checked;
            obj.SignalerOgReaktioner_Soevn = this.checkBoxctrlTwoMonthVisitSignalSleep.Checked;
            obj.SignalerOgReaktioner_UroGraad = this.checkBoxctrlTwoMonthVisitSignalCrying.Checked;
            obj.SignalerOgReaktioner_Pirrelig = this.checkBoxctrlTwoMonthVisitSignalIrritable.Checked;
            obj.SignalerOgReaktioner_Trist = this.checkBoxctrlTwoMonthVisitSignalSad.Checked;
            obj.SignalerOgReaktioner_Andet = this.checkBoxctrlTwoMonthVisitSignalOther.Checked;
            obj.SignalerOgReaktionerBemaerkning = this.textBoxctrlTwoMonthVisitSignalComments.Text;
            obj.SignalerOgReaktioner_Henvist = this.checkBoxctrlTwoMonthVisitSignalReferred.Checked;

            obj.KontaktMedBarnet_IngenBemaerkninger = this.checkBoxctrlTwoMonthVisitHealthNoComment.Checked;
            obj.KontaktMedBarnetBemaerkning = this.textBoxctrlTwoMonthVisitHealthComments.Text;
            obj.KontaktMedBarnet_Henvist = this.checkBoxctrlTwoMonthVisitHealthReferred.Checked;

            // The caller receives the object it passed in, now updated.
            return obj;
        }

        /// <summary>
        /// Checks the sections in a fixed order and stops at the first one that fails. That
        /// section's validating label gets the error icon, so at most one error is shown at a time.
        /// The since-last-visit and examination sections are not checked here.
        /// </summary>
        internal bool IsValid()
        {
            // Removes any icon left from an earlier call, so a section that now passes no longer
            // shows an error.
            this.twoMonthVisitErrorProvider.Clear();


            // At least one of mother, father/partner or others must be marked present. For
            // example, with none checked the present label gets the error and false is returned
            // before nutrition is examined.
            if (this.checkBoxctrlTwoMonthVisitationMotherPresent.Checked != true &&
                this.checkBoxctrlTwoMonthVisitationFatherPresent.Checked != true &&
                this.checkBoxctrlTwoMonthVisitationOthersPresent.Checked != true)
            {
                this.twoMonthVisitErrorProvider.SetError(this.validatingPresentLabel, "Mangler at udfylde");
                return false;
            }


            // A section counts as filled if its "no comment" box, any option or any comment text
            // is present. Length is tested without trimming, so a comment of one space satisfies
            // the rule.
            if (checkBoxctrlTwoMonthVisitNutritrionNoComment.Checked != true &&
                checkBoxctrlTwoMonthVisitNutritionMMEAddition.Checked != true &&
                checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Checked != true &&
                checkBoxctrlTwoMonthVisitNutritionProblems.Checked != true &&
                checkBoxctrlTwoMonthVisitNutritionOther.Checked != true &&
                this.textBoxctrlTwoMonthVisitNutritionComments.Text.Length == 0)

            {
                this.twoMonthVisitErrorProvider.SetError(this.validatingNutritionLabel, "Mangler at udfylde");
                return false;
            }

            // Same rule for the parent-child section: the "no comment" box, any of the four
            // options or comment text.
            if (checkBoxctrlTwoMonthVisitParentChildNoComment.Checked != true &&
                checkBoxctrlTwoMonthVisitParentCare.Checked != true &&
                checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Checked != true &&
                checkBoxctrlTwoMonthVisitParentsSiblings.Checked != true &&
                checkBoxctrlTwoMonthVisitParentsOther.Checked != true &&
                this.textBoxctrlTwoMonthVisitParentComments.Text.Length == 0)
            {
                this.twoMonthVisitErrorProvider.SetError(this.validatingParentChildLabel, "Mangler at udfylde");
                return false;
            }

            // The signal section has six options besides its "no comment" box and comment, and any
            // one of them passes.
            if (checkBoxctrlTwoMonthVisitChildNoComments.Checked != true &&
                checkBoxctrlTwoMonthVisitChildSignalDayRythm.Checked != true &&
                checkBoxctrlTwoMonthVisitSignalSleep.Checked != true &&
                checkBoxctrlTwoMonthVisitSignalCrying.Checked != true &&
                checkBoxctrlTwoMonthVisitSignalIrritable.Checked != true &&
                checkBoxctrlTwoMonthVisitSignalSad.Checked != true &&
                checkBoxctrlTwoMonthVisitSignalOther.Checked != true &&
                this.textBoxctrlTwoMonthVisitSignalComments.Text.Length == 0)
            {
                this.twoMonthVisitErrorProvider.SetError(this.validatingChildLabel, "Mangler at udfylde");
                return false;
            }

            // The health section passes with either its "no comment" box or non-empty comment
            // text.
            if (checkBoxctrlTwoMonthVisitHealthNoComment.Checked != true &&
                this.textBoxctrlTwoMonthVisitHealthComments.Text.Length == 0)
            {
                this.twoMonthVisitErrorProvider.SetError(this.validatingHealthLabel, "Mangler at udfylde");
                return false;
            }

            return true;
        }

        /// <summary>
        /// Called once from the constructor; the labels carry no visible text and serve only as
        /// targets for the error provider.
        /// </summary>
        private void setValidatingLabels()
        {
            this.validatingPresentLabel.Text = "";
            this.validatingChildLabel.Text = "";
            this.validatingExaminationObservationtLabel.Text = "";
            this.validatingHealthLabel.Text = "";
            this.validatingNutritionLabel.Text = "";
            this.validatingParentChildLabel.Text = "";
            this.validatingSinceLastLabel.Text = "";
        }

        /// <summary>
        /// Shared Validating handler for the section labels. It runs IsValid only to refresh the
        /// error icon; the result is discarded and e.Cancel is not set, so focus is never held.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            this.IsValid();
        }

        /// <summary>
        /// True when any of the five section referred boxes is checked. The since-last-visit
        /// section has no referred box, so it never affects the result.
        /// </summary>
        internal bool IsReferred()
        {
            if (checkBoxctrlTwoMonthVisitExaminationObservationReferred.Checked ||
                checkBoxctrlTwoMonthVisitNutritionReferred.Checked ||
                checkBoxctrlTwoMonthVisitParentReferred.Checked ||
                checkBoxctrlTwoMonthVisitSignalReferred.Checked ||
                checkBoxctrlTwoMonthVisitHealthReferred.Checked)

                return true;

            return false;
        }

        /// <summary>
        /// Checking the box empties the comment and disables its text box. Unchecking only
        /// re-enables the box; the cleared text is not restored.
        /// </summary>
        private void checkBoxctrlTwoMonthVisitSinceLastVisitNothingToComment_CheckedChanged(object sender, EventArgs e)
        {
            if (((PrireRel.Controls.CheckBox)sender).Checked)
            {
                // Assigning null to a TextBox's Text leaves it empty, and this section has no
                // TextChanged handler, so nothing else reacts.
                this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Text = null;
                this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Enabled = false;
            }
            else
                this.textBoxctrlTwoMonthVisitSinceLastVisitComments.Enabled = true;
        }

        /// <summary>
        /// Clearing the examination comment fires Examination_Changed, which unchecks and disables
        /// the examination referred box as a side effect.
        /// </summary>
        private void checkBoxctrlTwoMonthVisitExaminationObservationNoComments_CheckedChanged(object sender, EventArgs e)
        {
            if (((PrireRel.Controls.CheckBox)sender).Checked)
            {
                this.textBoxctrlTwoMonthVisitExaminationObservationComments.Text = null;
                this.textBoxctrlTwoMonthVisitExaminationObservationComments.Enabled = false;
            }
            else
                this.textBoxctrlTwoMonthVisitExaminationObservationComments.Enabled = true;
        }


        /// <summary>
        /// Checking the box unchecks and disables all four nutrition options and empties the
        /// comment. Each change fires Nutrition_Changed; after the last one the section is empty,
        /// so the referred box ends unchecked and disabled. Unchecking only re-enables the inputs,
        /// which stay cleared.
        /// </summary>
        private void checkBoxctrlTwoMonthVisitNutritrionNoComment_CheckedChanged(object sender, EventArgs e)
        {
            if (((PrireRel.Controls.CheckBox)sender).Checked)
            {
                this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Checked = false;
                this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Enabled = false;
                this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Checked = false;
                this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Enabled = false;
                this.checkBoxctrlTwoMonthVisitNutritionProblems.Checked = false;
                this.checkBoxctrlTwoMonthVisitNutritionProblems.Enabled = false;
                this.checkBoxctrlTwoMonthVisitNutritionOther.Checked = false;
                this.checkBoxctrlTwoMonthVisitNutritionOther.Enabled = false;
                this.textBoxctrlTwoMonthVisitNutritionComments.Text = null;
                this.textBoxctrlTwoMonthVisitNutritionComments.Enabled = false;
            }
            else
            {
                this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Enabled = true;
                this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Enabled = true;
                this.checkBoxctrlTwoMonthVisitNutritionProblems.Enabled = true;
                this.checkBoxctrlTwoMonthVisitNutritionOther.Enabled = true;
                this.textBoxctrlTwoMonthVisitNutritionComments.Enabled = true;
            }
        }

        /// <summary>
        /// Works like the nutrition handler for the parent-child options and comment; through
        /// ParentChild_Changed it also leaves the parent referred box unchecked and disabled.
        /// </summary>
        private void checkBoxctrlTwoMonthVisitParentChildNoComment_CheckedChanged(object sender, EventArgs e)
        {
            if (((PrireRel.Controls.CheckBox)sender).Checked)
            {
                this.checkBoxctrlTwoMonthVisitParentCare.Checked = false;
                this.checkBoxctrlTwoMonthVisitParentCare.Enabled = false;
                this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Checked = false;
                this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Enabled = false;
                this.checkBoxctrlTwoMonthVisitParentsSiblings.Checked = false;
                this.checkBoxctrlTwoMonthVisitParentsSiblings.Enabled = false;
                this.checkBoxctrlTwoMonthVisitParentsOther.Checked = false;
                this.checkBoxctrlTwoMonthVisitParentsOther.Enabled = false;
                this.textBoxctrlTwoMonthVisitParentComments.Text = null;
                this.textBoxctrlTwoMonthVisitParentComments.Enabled = false;
            }
            else
            {
                this.checkBoxctrlTwoMonthVisitParentCare.Enabled = true;
                this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Enabled = true;
                this.checkBoxctrlTwoMonthVisitParentsSiblings.Enabled = true;
                this.checkBoxctrlTwoMonthVisitParentsOther.Enabled = true;
                this.textBoxctrlTwoMonthVisitParentComments.Enabled = true;
            }
        }

        /// <summary>
        /// Clears and locks all six signal options and the comment. The Signal_Changed calls that
        /// follow leave the signal referred box unchecked and disabled; unchecking restores only
        /// the enabled state.
        /// </summary>
        private void checkBoxctrlTwoMonthVisitChildNoComments_CheckedChanged(object sender, EventArgs e)
        {
            if (((PrireRel.Controls.CheckBox)sender).Checked)
            {
                this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Checked = false;
                this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Enabled = false;
                this.checkBoxctrlTwoMonthVisitSignalSleep.Checked = false;
                this.checkBoxctrlTwoMonthVisitSignalSleep.Enabled = false;
                this.checkBoxctrlTwoMonthVisitSignalCrying.Checked = false;
                this.checkBoxctrlTwoMonthVisitSignalCrying.Enabled = false;
                this.checkBoxctrlTwoMonthVisitSignalIrritable.Checked = false;
                this.checkBoxctrlTwoMonthVisitSignalIrritable.Enabled = false;
                this.checkBoxctrlTwoMonthVisitSignalSad.Checked = false;
                this.checkBoxctrlTwoMonthVisitSignalSad.Enabled = false;
                this.checkBoxctrlTwoMonthVisitSignalOther.Checked = false;
                this.checkBoxctrlTwoMonthVisitSignalOther.Enabled = false;
                this.textBoxctrlTwoMonthVisitSignalComments.Text = null;
                this.textBoxctrlTwoMonthVisitSignalComments.Enabled = false;
            }
            else
            {
                this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Enabled = true;
                this.checkBoxctrlTwoMonthVisitSignalSleep.Enabled = true;
                this.checkBoxctrlTwoMonthVisitSignalCrying.Enabled = true;
                this.checkBoxctrlTwoMonthVisitSignalIrritable.Enabled = true;
                this.checkBoxctrlTwoMonthVisitSignalSad.Enabled = true;
                this.checkBoxctrlTwoMonthVisitSignalOther.Enabled = true;
                this.textBoxctrlTwoMonthVisitSignalComments.Enabled = true;
            }
        }

        /// <summary>
        /// Clearing the health comment fires Contact_Changed, which unchecks and disables the
        /// health referred box.
        /// </summary>
        private void checkBoxctrlTwoMonthVisitHealthNoComment_CheckedChanged(object sender, EventArgs e)
        {
            if (((PrireRel.Controls.CheckBox)sender).Checked)
            {
                this.textBoxctrlTwoMonthVisitHealthComments.Text = null;
                this.textBoxctrlTwoMonthVisitHealthComments.Enabled = false;
            }
            else
                this.textBoxctrlTwoMonthVisitHealthComments.Enabled = true;
        }

        /// <summary>
        /// The examination referred box may be used only while the comment has text. When the text
        /// becomes empty, the box is unchecked as well as disabled, so a stale referral cannot be
        /// saved.
        /// </summary>
        private void Examination_Changed(object sender, EventArgs e)
        {
            if (this.textBoxctrlTwoMonthVisitExaminationObservationComments.Text.Length > 0)
                this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Enabled = true;
            else
            {
                this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Checked = false;
                this.checkBoxctrlTwoMonthVisitExaminationObservationReferred.Enabled = false;
            }
        }

        /// <summary>
        /// Hooked to all four nutrition options and the comment. For example, with only "Andet"
        /// checked the referred box is enabled; unchecking it with an empty comment unchecks and
        /// disables the referred box. The "no comment" box is not part of the test.
        /// </summary>
        private void Nutrition_Changed(object sender, EventArgs e)
        {
            if (this.checkBoxctrlTwoMonthVisitNutritionMMEAddition.Checked ||
                this.checkBoxctrlTwoMonthVisitNutritionMMEExclusively.Checked ||
                this.checkBoxctrlTwoMonthVisitNutritionProblems.Checked ||
                this.checkBoxctrlTwoMonthVisitNutritionOther.Checked ||
                this.textBoxctrlTwoMonthVisitNutritionComments.Text.Length > 0)
                this.checkBoxctrlTwoMonthVisitNutritionReferred.Enabled = true;
            else
            {
                this.checkBoxctrlTwoMonthVisitNutritionReferred.Checked = false;
                this.checkBoxctrlTwoMonthVisitNutritionReferred.Enabled = false;
            }
        }

        /// <summary>
        /// Same rule for the parent-child section: the referred box stays enabled while any of the
        /// four options is checked or the comment has text.
        /// </summary>
        private void ParentChild_Changed(object sender, EventArgs e)
        {
            if (this.checkBoxctrlTwoMonthVisitParentCare.Checked ||
                this.checkBoxctrlTwoMonthVisitParentUnderstandingSignals.Checked ||
                this.checkBoxctrlTwoMonthVisitParentsSiblings.Checked ||
                this.checkBoxctrlTwoMonthVisitParentsOther.Checked ||
                this.textBoxctrlTwoMonthVisitParentComments.Text.Length > 0)
                this.checkBoxctrlTwoMonthVisitParentReferred.Enabled = true;
            else
            {
                this.checkBoxctrlTwoMonthVisitParentReferred.Checked = false;
                this.checkBoxctrlTwoMonthVisitParentReferred.Enabled = false;
            }
        }

        /// <summary>
        /// Same rule over the six signal options and the signal comment; when all are empty, the
        /// signal referred box is unchecked and disabled.
        /// </summary>
        private void Signal_Changed(object sender, EventArgs e)
        {
            if (this.checkBoxctrlTwoMonthVisitChildSignalDayRythm.Checked ||
                this.checkBoxctrlTwoMonthVisitSignalSleep.Checked ||
                this.checkBoxctrlTwoMonthVisitSignalCrying.Checked ||
                this.checkBoxctrlTwoMonthVisitSignalIrritable.Checked ||
                this.checkBoxctrlTwoMonthVisitSignalSad.Checked ||
                this.checkBoxctrlTwoMonthVisitSignalOther.Checked ||
                this.textBoxctrlTwoMonthVisitSignalComments.Text.Length > 0)
                this.checkBoxctrlTwoMonthVisitSignalReferred.Enabled = true;
            else
            {
                this.checkBoxctrlTwoMonthVisitSignalReferred.Checked = false;
                this.checkBoxctrlTwoMonthVisitSignalReferred.Enabled = false;
            }
        }

        /// <summary>
        /// The health section offers only a comment, so its referred box depends on that text
        /// alone.
        /// </summary>
        private void Contact_Changed(object sender, EventArgs e)
        {
            if (this.textBoxctrlTwoMonthVisitHealthComments.Text.Length > 0)
                this.checkBoxctrlTwoMonthVisitHealthReferred.Enabled = true;
            else
            {
                this.checkBoxctrlTwoMonthVisitHealthReferred.Checked = false;
                this.checkBoxctrlTwoMonthVisitHealthReferred.Enabled = false;
            }
        }

        /// <summary>
        /// Prepares the control for a new record: the visit date defaults to today instead of the
        /// designer value of 1 January 2001.
        /// </summary>
        internal void initializeGUI()
        {
            this.simpleDateTimePickerctrlEightMonthVisitationdate.Value = System.DateTime.Today;

            ensureMotherFatherInformationClearedIfNotPresent();
        }

        internal void ensureMotherFatherInformationClearedIfNotPresent()
        {
        }

        #endregion
    }
}
