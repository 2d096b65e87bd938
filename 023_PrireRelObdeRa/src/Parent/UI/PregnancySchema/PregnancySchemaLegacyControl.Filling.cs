/*
 * Moves data between the pregnancy journal form and a PregnancyJournalSchemaDataObject and clears
 * the form, as one half of the partial class PregnancySchemaLegacyControl. fillGUI copies an
 * object's fields into the controls, fillDataObj copies the controls back onto a caller-supplied
 * object, and clearGUI puts every control back to its blank default. The three methods cover the
 * same controls, so a control added to one usually needs matching lines in the other two. Two
 * yes/no/don't-know groups and the planned-birthplace combo box are the only fields that are
 * converted rather than copied. The Save and Create buttons only raise events, so whoever handles
 * them must call these methods.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Parent.BM.PregnancySchema;
using PrireRel.ObdeRa.Parent.UI.PregnancySchema;


namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
    using System.Windows.Forms;

    public partial class PregnancySchemaLegacyControl : UserControl
    {
        /// <summary>
        /// Raised when the save button is clicked. A subscriber is expected to call fillDataObj to
        /// gather the edited values.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Raised when the create button is clicked. The control itself does no work for this event
        /// beyond raising it.
        /// </summary>
        internal event EventHandler Create;

        /// <summary>
        /// Forwards the click as the Save event. The control is the sender and the event arguments
        /// are null, not EventArgs.Empty, so handlers must not read properties from the arguments.
        /// </summary>
        private void buttonPersonalRelationPregnancySave_Click(object sender, EventArgs e)
        {
            // The event is invoked directly with no null check, so this line depends on a handler
            // having been attached to Save.
            Save(this, null);
        }

        /// <summary>
        /// Forwards the create button click as the Create event, passing the same sender and null
        /// arguments as the save handler.
        /// </summary>
        private void buttonCreate_Click(object sender, EventArgs e)
        {
            // As with Save, the event is invoked without a null check, so a Create handler must be
            // attached before the button is used.
            Create(this, null);
        }

        /// <summary>
        /// Loads every field of obj into the form, section by section, in the same order that
        /// fillDataObj reads them back. obj must not be null. Calling fillDataObj straight
        /// afterwards returns the same values for the fields handled here, with the exception of
        /// the birthplace case described below.
        /// </summary>
        internal void fillGUI(PregnancyJournalSchemaDataObject obj)
        {
            // Handled elsewhere in the partial class, FillSaveInfo runs before any control is set.
            FillSaveInfo(obj);
            // A DateTimePicker throws if Value is set outside its MinDate to MaxDate range, so the
            // stored date must lie inside that range.
            this.DateTimePickerPersonalRelationPregnancyVisitDate.Value = obj.DokumenteretDato;
            this.checkBoxPersonalRelationPregnancyMotherPresent.Checked = obj.TilStedeMor;
            this.checkBoxPersonalRelationPregnancyFatherPresent.Checked = obj.TilStedeFar;
            this.checkBoxPersonalRelationPregnancyOthersPresent.Checked = obj.TilStedeAndre;

            // The three checkboxes act as a single choice. All three are cleared first so that
            // nothing from a previously shown record stays ticked when the new value is
            // undetermined.
            checkBoxPersonalRelationPregnancyPrePregYes.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregNo.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregNA.Checked = false;
            // Only yes, no and dontknow tick a box. Any other value, such as undetermined, matches
            // no case and leaves all three boxes unchecked, and fillDataObj reads that state back
            // as undetermined.
            switch (obj.PreviousPregnancies)
            {
                case ObdeRa.Framework.choices.yes : this.checkBoxPersonalRelationPregnancyPrePregYes.Checked = true; break;
                case ObdeRa.Framework.choices.no: this.checkBoxPersonalRelationPregnancyPrePregNo.Checked = true; break;
                case ObdeRa.Framework.choices.dontknow: this.checkBoxPersonalRelationPregnancyPrePregNA.Checked = true; break;
            }

            // Complication flags for earlier pregnancies are independent booleans, so several can
            // be ticked together regardless of the yes/no choice above.
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.Checked = obj.TidligereGraviditeterIngenKomplikationer;
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked = obj.TidligereGraviditeterPsykiskeKomplikationer;
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked = obj.TidligereGraviditeterFysiskeKomplikationer;
            this.checkBoxPersonalRelationPregnancyPrePregOther.Checked = obj.TidligereGraviditeterAndet;
            this.textBoxPersonalRelationPregnancyPrePregComments.Text = obj.TidligereGraviditeterBemaerkninger;

            // Previous births follow the same clear-then-set pattern as previous pregnancies,
            // using their own three checkboxes.
            this.CheckBoxPersonalRelationPregnancyPreBirYes.Checked = false;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.Checked = false;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.Checked = false;
            // As with previous pregnancies, an undetermined value ticks none of the three boxes.
            switch (obj.PreviousBirths)
            {
                case ObdeRa.Framework.choices.yes: this.CheckBoxPersonalRelationPregnancyPreBirYes.Checked = true; break;
                case ObdeRa.Framework.choices.no: this.CheckBoxPersonalRelationPregnancyPreBirNo.Checked = true; break;
                case ObdeRa.Framework.choices.dontknow: this.CheckBoxPersonalRelationPregnancyPreBirNA.Checked = true; break;
            }

            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked = obj.TidligereFoedslerIngenKomplikationer;
            this.checkBoxPersonalRelationPregnancyPreBirComplications.Checked = obj.TidligereFoedslerKomplikationer;
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked = obj.TidligereFoedslerHarMistetBarn;
            this.checkBoxPersonalRelationPregnancyPreBirOther.Checked = obj.TidligereFoedslerAndet;

            // The expected due date shares the DateTimePicker range rule noted for the visit date.
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Value = obj.AktuelGraviditetTermin;
            // An empty or whitespace birthplace selects index 0 rather than being assigned as
            // SelectedValue. fillDataObj treats index 0 as "nothing chosen", so the empty case
            // reads back as an empty string.
            if (string.IsNullOrWhiteSpace(obj.AktuelGraviditetPlanlagtFoedested)){
                this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedIndex = 0;
            }
            else
            {
                this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedValue = obj.AktuelGraviditetPlanlagtFoedested;
            }
            // The home and clinic flags are separate from the combo box and from each other, so
            // both can be true at once.
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Checked = obj.AktuelGraviditetPlanlagtFoedestedHjemme;
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Checked = obj.AktuelGraviditetPlanlagtFoedestedKlinik;

            // The contact section maps one checkbox to one boolean, plus a free-text box for other
            // contacts.
            this.checkBoxPersonalRelationPregnancyContactsMidwife.Checked = obj.AktuelGraviditetKontakterJordmoder;
            this.checkBoxPersonalRelationPregnancyContactDoctor.Checked = obj.AktuelGraviditetKontakterEgenLaege;
            this.checkBoxPersonalRelationPregnancyContactSpecialist.Checked = obj.AktuelGraviditetKontakterSpeciallaege;
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Checked = obj.AktuelGraviditetKontakterSagsbehandler;
            this.checkBoxPersonalRelationPregnancyContactsClass.Checked = obj.AktuelGraviditetKontakterDeltagetIForaeldreforberedelse;
            this.checkBoxPersonalRelationPregnancyContactsOthers.Checked = obj.AktuelGraviditetKontakterAndreKontakter;
            // Setting a TextBox's Text to null displays an empty box, and fillDataObj will then
            // read back an empty string rather than null.
            this.textBoxPersonalRelationPregnancyContactsOthers.Text = obj.AktuelGraviditetKontakterAndre;

            // Each section below is a straight one-to-one copy: a no-remarks flag, detail flags, a
            // comment text and, in most sections, a referred flag.
            this.checkBoxPersonalRelationPregnancyCurPregNoComments.Checked = obj.AktuelGraviditetIngenKomplikationer;
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.Checked = obj.AktuelGraviditetKomplikationer;
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.Checked = obj.AktuelGraviditetForaeldrenesOplevelseAfGraviditeten;
            this.checkBoxPersonalRelationPregnancyCurPregOther.Checked = obj.AktuelGraviditetAndet;
            this.textBoxPersonalRelationPregnancyCurPregComments.Text = obj.AktuelGraviditetBemaerkninger;
            this.checkBoxPersonalRelationPregnancyCurPregReferred.Checked = obj.AktuelGraviditetHenvist;

            // The mother's mental state section has six flags, a comment and a referred flag. All
            // of them are independent, so the no-remarks box is not forced off when a problem flag
            // is set.
            this.checkBoxPersonalRelationPregnancyMotherNoComments.Checked = obj.MorsPsykiskeTilstandIngenBemaerkninger;
            this.checkBoxPersonalRelationPregnancyMotherSad.Checked = obj.MorsPsykiskeTilstandKedAfDetTrist;
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.Checked = obj.MorsPsykiskeTilstandAngst;
            this.checkBoxPersonalRelationPregnancyMotherSleep.Checked = obj.MorsPsykiskeTilstandSoevnproblemer;
            this.checkBoxPersonalRelationPregnancyMotherFear.Checked = obj.MorsPsykiskeTilstandBangeForFoedslen;
            this.checkBoxPersonalRelationPregnancyMotherOther.Checked = obj.MorsPsykiskeTilstandAndet;
            this.TextBoxPersonalRelationPregnancyMotherComments.Text = obj.MorsPsykiskeTilstandBemaerkninger;
            this.checkBoxPersonalRelationPregnancyMotherRefeered.Checked = obj.MorsPsykiskeTilstandHenvist;

            // In the expectations section, the checkbox named only "Expectations" holds the
            // no-remarks flag, and the box named "ExperienceRefeered" holds this section's
            // referred flag.
            this.checkBoxPersonalRelationPregnancyExpectations.Checked = obj.ForventningerIngenBemaerkninger;
            this.checkBoxPersonalRelationExpectationsParentRole.Checked = obj.ForventningerTilForaeldrerollen;
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked = obj.ForventningerForaeldrenesOpvaekst;
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.Checked = obj.ForventningerForventningerTilBarnet;
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked = obj.ForventningerAmning;
            this.checkBoxPersonalRelationExpectationsOther.Checked = obj.ForventningerAndet;
            this.textBoxPersonalRelationPregnancyExpectationsComments.Text = obj.ForventningerBemaerkninger;
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.Checked = obj.ForventningerHenvist;

            // The family section also carries the network and special-circumstances flags, which
            // fillDataObj writes back in the opposite order. The order has no effect because each
            // is a plain assignment.
            this.checkBoxPersonalRelationPregnancyfamilyNoComments.Checked = obj.FamilieforholdIngenBemaerkninger;
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked = obj.FamilieforholdMistetNaertstaaende;
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.Checked = obj.FamilieforholdHarAnbragtBarn;
            this.checkBoxPersonalRelationPregnancyFamilyOther.Checked = obj.FamilieforholdAndet;
            this.textBoxPersonalRelationPregnancyFamilyComments.Text = obj.FamilieforholdBemaerkninger;
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.Checked = obj.FamilieforholdHenvist;
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.Checked = obj.FamilieforholdNetvaerk;
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked = obj.FamilieforholdSaerligeLivsvilkaar;

        }

        /// <summary>
        /// Writes the current control values onto obj and returns that same instance, so the
        /// caller's object is changed in place. Fields with no control here keep whatever obj
        /// already held. obj must not be null.
        /// </summary>
        internal PregnancyJournalSchemaDataObject fillDataObj(PregnancyJournalSchemaDataObject obj)
        {

            // DateTimePicker.Value includes the time of day, so the stored visit date carries
            // whatever time the picker holds.
            obj.DokumenteretDato = this.DateTimePickerPersonalRelationPregnancyVisitDate.Value;
            obj.TilStedeMor = this.checkBoxPersonalRelationPregnancyMotherPresent.Checked;
            obj.TilStedeFar = this.checkBoxPersonalRelationPregnancyFatherPresent.Checked;
            obj.TilStedeAndre = this.checkBoxPersonalRelationPregnancyOthersPresent.Checked;

            // Undetermined is the default, used when none of the three boxes is ticked.
            obj.PreviousPregnancies = ObdeRa.Framework.choices.undetermined;
            // If more than one box is ticked, the first in the order yes, no, dontknow wins. For
            // example, yes and dontknow both ticked gives yes.
            if (this.checkBoxPersonalRelationPregnancyPrePregYes.Checked) { obj.PreviousPregnancies = ObdeRa.Framework.choices.yes; }
            else if (this.checkBoxPersonalRelationPregnancyPrePregNo.Checked) { obj.PreviousPregnancies = ObdeRa.Framework.choices.no; }
            else if (this.checkBoxPersonalRelationPregnancyPrePregNA.Checked) { obj.PreviousPregnancies = ObdeRa.Framework.choices.dontknow; }

            // These flags are copied as they stand, with no check against the yes/no choice above.
            obj.TidligereGraviditeterIngenKomplikationer = this.checkBoxPersonalRelationPragnancyPrePregNoCom.Checked;
            obj.TidligereGraviditeterPsykiskeKomplikationer = this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked;
            obj.TidligereGraviditeterFysiskeKomplikationer = this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked;
            obj.TidligereGraviditeterAndet = this.checkBoxPersonalRelationPregnancyPrePregOther.Checked;
            obj.TidligereGraviditeterBemaerkninger = this.textBoxPersonalRelationPregnancyPrePregComments.Text;

            // Previous births use the same undetermined default and yes-before-no-before-dontknow
            // priority as previous pregnancies.
            obj.PreviousBirths = ObdeRa.Framework.choices.undetermined;
            if (this.CheckBoxPersonalRelationPregnancyPreBirYes.Checked) { obj.PreviousBirths = ObdeRa.Framework.choices.yes; }
            else if (this.CheckBoxPersonalRelationPregnancyPreBirNo.Checked) { obj.PreviousBirths = ObdeRa.Framework.choices.no; }
            else if (this.CheckBoxPersonalRelationPregnancyPreBirNA.Checked) { obj.PreviousBirths = ObdeRa.Framework.choices.dontknow; }
            
            obj.TidligereFoedslerIngenKomplikationer = this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked;
            obj.TidligereFoedslerKomplikationer = this.checkBoxPersonalRelationPregnancyPreBirComplications.Checked;
            obj.TidligereFoedslerHarMistetBarn = this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked;
            obj.TidligereFoedslerAndet = this.checkBoxPersonalRelationPregnancyPreBirOther.Checked;

            // The due date is copied from the picker together with its time of day.
            obj.AktuelGraviditetTermin = this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Value;
            // Index 0 is the entry that fillGUI selects when the planned birthplace is empty or
            // whitespace, so only a later entry is written back as a value. At index 0 this method
            // sets AktuelGraviditetPlanlagtFoedested to an empty string.
            if (this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedIndex > 0)
            {
                // SelectedValue comes from the combo box's bound value member. It is converted to
                // its string form, which is what fillGUI later assigns back through SelectedValue.
                obj.AktuelGraviditetPlanlagtFoedested = this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedValue.ToString();
            }
            else if (this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedIndex == 0)
            {
                obj.AktuelGraviditetPlanlagtFoedested = string.Empty;
            }
            // If SelectedIndex is -1, meaning nothing is selected, neither branch above runs and
            // obj keeps its previous planned birthplace.
            obj.AktuelGraviditetPlanlagtFoedestedHjemme = this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Checked;
            obj.AktuelGraviditetPlanlagtFoedestedKlinik = this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Checked;

            // The contacts section is copied back one to one, matching the order used in fillGUI.
            obj.AktuelGraviditetKontakterJordmoder = this.checkBoxPersonalRelationPregnancyContactsMidwife.Checked;
            obj.AktuelGraviditetKontakterEgenLaege = this.checkBoxPersonalRelationPregnancyContactDoctor.Checked;
            obj.AktuelGraviditetKontakterSpeciallaege = this.checkBoxPersonalRelationPregnancyContactSpecialist.Checked;
            obj.AktuelGraviditetKontakterSagsbehandler=this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Checked;
            obj.AktuelGraviditetKontakterDeltagetIForaeldreforberedelse =this.checkBoxPersonalRelationPregnancyContactsClass.Checked;
            obj.AktuelGraviditetKontakterAndreKontakter = this.checkBoxPersonalRelationPregnancyContactsOthers.Checked;
            // A TextBox's Text is never null here, so the free-text fields always receive a
            // string, which may be empty.
            obj.AktuelGraviditetKontakterAndre = this.textBoxPersonalRelationPregnancyContactsOthers.Text;

            obj.AktuelGraviditetIngenKomplikationer = this.checkBoxPersonalRelationPregnancyCurPregNoComments.Checked;
            obj.AktuelGraviditetKomplikationer = this.CheckBoxPersonalRelationPregnancyCurPregComplication.Checked;
            obj.AktuelGraviditetForaeldrenesOplevelseAfGraviditeten = this.CheckBoxPersonalRelationPregnancyCurPregExperience.Checked;
            obj.AktuelGraviditetAndet = this.checkBoxPersonalRelationPregnancyCurPregOther.Checked;
            obj.AktuelGraviditetBemaerkninger = this.textBoxPersonalRelationPregnancyCurPregComments.Text;
            obj.AktuelGraviditetHenvist = this.checkBoxPersonalRelationPregnancyCurPregReferred.Checked;

            // The mother's mental state fields are read back unchanged, with no rule linking the
            // no-remarks flag to the other flags.
            obj.MorsPsykiskeTilstandIngenBemaerkninger = this.checkBoxPersonalRelationPregnancyMotherNoComments.Checked;
            obj.MorsPsykiskeTilstandKedAfDetTrist = this.checkBoxPersonalRelationPregnancyMotherSad.Checked;
            obj.MorsPsykiskeTilstandAngst = this.checkBoxPersonalRelationPregnancyMotherlAnxious.Checked;
            obj.MorsPsykiskeTilstandSoevnproblemer = this.checkBoxPersonalRelationPregnancyMotherSleep.Checked;
            obj.MorsPsykiskeTilstandBangeForFoedslen = this.checkBoxPersonalRelationPregnancyMotherFear.Checked;
            obj.MorsPsykiskeTilstandAndet = this.checkBoxPersonalRelationPregnancyMotherOther.Checked;
            obj.MorsPsykiskeTilstandBemaerkninger = this.TextBoxPersonalRelationPregnancyMotherComments.Text;
            obj.MorsPsykiskeTilstandHenvist = this.checkBoxPersonalRelationPregnancyMotherRefeered.Checked;

            // The expectations section is read from the same checkboxes that fillGUI sets,
            // including the oddly named referred box.
            obj.ForventningerIngenBemaerkninger = this.checkBoxPersonalRelationPregnancyExpectations.Checked;
            obj.ForventningerTilForaeldrerollen = this.checkBoxPersonalRelationExpectationsParentRole.Checked;
            obj.ForventningerForaeldrenesOpvaekst = this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked;
            obj.ForventningerForventningerTilBarnet = this.checkBoxPersonalRelationPregnancyExpectationsForChild.Checked;
            obj.ForventningerAmning = this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked;
            obj.ForventningerAndet = this.checkBoxPersonalRelationExpectationsOther.Checked;
            obj.ForventningerBemaerkninger = this.textBoxPersonalRelationPregnancyExpectationsComments.Text;
            obj.ForventningerHenvist = this.checkBoxPersonalRelationPregnancyExperienceRefeered.Checked;

            // The family section is read back, including the network and special-circumstances
            // flags.
            obj.FamilieforholdIngenBemaerkninger = this.checkBoxPersonalRelationPregnancyfamilyNoComments.Checked;
            obj.FamilieforholdMistetNaertstaaende = this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked;
            obj.FamilieforholdHarAnbragtBarn = this.checkBoxPersonalRelationPregnancyFamilyChildCare.Checked;
            obj.FamilieforholdAndet = this.checkBoxPersonalRelationPregnancyFamilyOther.Checked;
            obj.FamilieforholdBemaerkninger = this.textBoxPersonalRelationPregnancyFamilyComments.Text;
            obj.FamilieforholdHenvist = this.checkBoxPersonalRelationPregnancyFamilyRefeered.Checked;
            obj.FamilieforholdSaerligeLivsvilkaar = this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked;
            obj.FamilieforholdNetvaerk = this.checkBoxPersonalRelationPregnancyFamilyNetwork.Checked;

            // obj is returned so that the call can be used inline. It is the same reference that
            // was passed in.
            return obj;
        }
        /// <summary>
        /// Resets the form to a blank entry. A fillDataObj call straight afterwards yields
        /// undetermined for both choices, false for every flag, empty strings for text and
        /// birthplace, and the current time for both dates.
        /// </summary>
        internal void clearGUI()
        {
            // The creator and creation-date labels are cleared here, although fillGUI never sets
            // them directly.
            this.labelCreator.Text = null;
            this.labelPersonalRelationPregnancyCreationDateValue.Text = null;
            // DateTime.Now is local time with the current time of day, so a blank form's visit
            // date is the moment of clearing.
            this.DateTimePickerPersonalRelationPregnancyVisitDate.Value = DateTime.Now;
            this.checkBoxPersonalRelationPregnancyMotherPresent.Checked = false;
            this.checkBoxPersonalRelationPregnancyFatherPresent.Checked = false;
            this.checkBoxPersonalRelationPregnancyOthersPresent.Checked = false;

            // All three choice boxes are unticked, which fillDataObj reads as undetermined.
            this.checkBoxPersonalRelationPregnancyPrePregYes.Checked = false;
            this.checkBoxPersonalRelationPregnancyPrePregNo.Checked = false;
            this.checkBoxPersonalRelationPregnancyPrePregNA.Checked = false;
            this.checkBoxPersonalRelationPragnancyPrePregNoCom.Checked = false;
            this.checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked = false;
            this.checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked = false;
            this.checkBoxPersonalRelationPregnancyPrePregOther.Checked = false;
            this.textBoxPersonalRelationPregnancyPrePregComments.Text = null;

            this.CheckBoxPersonalRelationPregnancyPreBirYes.Checked = false;
            this.CheckBoxPersonalRelationPregnancyPreBirNo.Checked = false;
            this.CheckBoxPersonalRelationPregnancyPreBirNA.Checked = false;
            this.CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked = false;
            this.checkBoxPersonalRelationPregnancyPreBirComplications.Checked = false;
            this.checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked = false;
            this.checkBoxPersonalRelationPregnancyPreBirOther.Checked = false;

            // The due date is also reset to the current local date and time rather than left
            // empty, because a DateTimePicker always holds a value.
            this.DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Value = DateTime.Now;
            // Index 0 is the entry that fillDataObj reads back as an empty birthplace. The combo
            // box must hold at least one item, or this assignment throws.
            this.ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedIndex = 0;
            this.checkBoxPersonalRelationPregnancyBirthPlaceClinic.Checked = false;
            this.checkBoxPersonalRelationPregnancyBirthPlaceHome.Checked = false;

            this.checkBoxPersonalRelationPregnancyContactsMidwife.Checked = false;
            this.checkBoxPersonalRelationPregnancyContactDoctor.Checked = false;
            this.checkBoxPersonalRelationPregnancyContactSpecialist.Checked = false;
            this.CheckBoxPersonalRelationPregnancyContactsSocWorker.Checked = false;
            this.checkBoxPersonalRelationPregnancyContactsClass.Checked = false;
            this.checkBoxPersonalRelationPregnancyContactsOthers.Checked = false;
            // Assigning null to a text box clears it, and Text then reads back as an empty string.
            this.textBoxPersonalRelationPregnancyContactsOthers.Text = null;

            this.checkBoxPersonalRelationPregnancyCurPregNoComments.Checked = false;
            this.CheckBoxPersonalRelationPregnancyCurPregComplication.Checked = false;
            this.CheckBoxPersonalRelationPregnancyCurPregExperience.Checked = false;
            this.checkBoxPersonalRelationPregnancyCurPregOther.Checked = false;
            this.textBoxPersonalRelationPregnancyCurPregComments.Text = null;
            this.checkBoxPersonalRelationPregnancyCurPregReferred.Checked = false;

            this.checkBoxPersonalRelationPregnancyMotherNoComments.Checked = false;
            this.checkBoxPersonalRelationPregnancyMotherSad.Checked = false;
            this.checkBoxPersonalRelationPregnancyMotherlAnxious.Checked = false;
            this.checkBoxPersonalRelationPregnancyMotherSleep.Checked = false;
            this.checkBoxPersonalRelationPregnancyMotherFear.Checked = false;
            this.checkBoxPersonalRelationPregnancyMotherOther.Checked = false;
            this.TextBoxPersonalRelationPregnancyMotherComments.Text = null;
            this.checkBoxPersonalRelationPregnancyMotherRefeered.Checked = false;

            this.checkBoxPersonalRelationPregnancyExpectations.Checked = false;
            this.checkBoxPersonalRelationExpectationsParentRole.Checked = false;
            this.checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked = false;
            this.checkBoxPersonalRelationPregnancyExpectationsForChild.Checked = false;
            this.checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked = false;
            this.checkBoxPersonalRelationExpectationsOther.Checked = false;
            this.textBoxPersonalRelationPregnancyExpectationsComments.Text = null;
            this.checkBoxPersonalRelationPregnancyExperienceRefeered.Checked = false;

            this.checkBoxPersonalRelationPregnancyfamilyNoComments.Checked = false;
            this.checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked = false;
            this.checkBoxPersonalRelationPregnancyFamilyChildCare.Checked = false;
            this.checkBoxPersonalRelationPregnancyFamilyOther.Checked = false;
            this.textBoxPersonalRelationPregnancyFamilyComments.Text = null;
            this.checkBoxPersonalRelationPregnancyFamilyRefeered.Checked = false;
            this.checkBoxPersonalRelationPregnancyFamilyNetwork.Checked = false;
            // Every control that fillGUI sets is reset by this point, together with the two labels
            // cleared at the start.
            this.checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked = false;
        }
    }
}
