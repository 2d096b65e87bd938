/*
 * Moves a pregnancy journal record between a PregnancyJournalSchemaDataObject and this control's
 * date pickers, check boxes, text boxes and birth-place combo box, and raises the control's Save
 * and Create events from its two buttons. fillGUI copies the object into the controls, fillDataObj
 * copies the controls back into an object the caller passes in and returns it, and clearGUI resets
 * the same controls to a blank form. Because the three methods touch the same set of controls, a
 * field added to one normally needs matching lines in the other two. Two yes/no/don't-know answers
 * are held as a choices enum but shown as three separate check boxes each, and the code translates
 * between the two forms in both directions. Neither fill method stores the object; the caller
 * supplies it on every call.
 */
using System;
using System.Drawing.Printing;
using System.Windows.Forms;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Parent.BM.PregnancySchema;

// ReSharper disable once CheckNamespace
namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
    public partial class PregnancySchemaControl : UserControl
    {
        /// <summary>
        /// Raised by the save button's click handler with this control as sender and null event
        /// args. The handler does not call fillDataObj, so a subscriber that wants the entered
        /// values must call fillDataObj itself.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Raised the same way by the create button; like Save it carries no data, only the sender.
        /// </summary>
        internal event EventHandler Create;


        private void buttonPersonalRelationPregnancySave_Click(object sender, EventArgs e)
        {
            // The event field is invoked directly, with no null check, so at least one Save
            // handler must be attached before the button can be clicked, or this line throws
            // NullReferenceException.
            Save(this, null);
        }


        private void buttonCreate_Click(object sender, EventArgs e)
        {
           // The same precondition as Save holds: a Create handler must be attached before the
           // click arrives here.
           Create(this, null);
        }


        /// <summary>
        /// Shows every journal field of obj in its control. obj must not be null, because its
        /// members are read without a guard. Strings go straight into Text, so a null string shows
        /// as an empty box and reads back through fillDataObj as an empty string rather than null.
        /// </summary>
        internal void fillGUI(PregnancyJournalSchemaDataObject obj)
        {
            FillSaveInfo(obj);

            // DateTimePicker rejects a Value outside its MinDate..MaxDate range with
            // ArgumentOutOfRangeException, so DokumenteretDato must fall inside that range; an
            // unset default DateTime lies below it and would throw here.
            DateTimePickerPersonalRelationPregnancyVisitDate.Value = (obj.DokumenteretDato);

            checkBoxPersonalRelationPregnancyMotherPresent.Checked = obj.TilStedeMor;
            checkBoxPersonalRelationPregnancyFatherPresent.Checked = obj.TilStedeFar;
            checkBoxPersonalRelationPregnancyOthersPresent.Checked = obj.TilStedeAndre;
            // All three answer boxes are cleared first, so a box left checked by an earlier record
            // cannot survive. The switch then checks at most one of them.
            checkBoxPersonalRelationPregnancyPrePregYes.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregNo.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregNA.Checked = false;
            switch (obj.PreviousPregnancies)
            {
                case choices.yes:
                    checkBoxPersonalRelationPregnancyPrePregYes.Checked = true;
                    break;
                case choices.no:
                    checkBoxPersonalRelationPregnancyPrePregNo.Checked = true;
                    break;
                case choices.dontknow:
                    checkBoxPersonalRelationPregnancyPrePregNA.Checked = true;
                    break;
                // choices.undetermined, or any other value, leaves all three boxes unchecked, and
                // fillDataObj reads that back as undetermined, so the value survives a round trip.
                default:
                    break;
            }

            // The complication boxes are independent flags copied one to one, unlike the three-box
            // answer above, so any number of them may be checked together.
            checkBoxPersonalRelationPragnancyPrePregNoCom.Checked =
                obj.TidligereGraviditeterIngenKomplikationer;
            checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked =
                obj.TidligereGraviditeterPsykiskeKomplikationer;
            checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked =
                obj.TidligereGraviditeterFysiskeKomplikationer;
            checkBoxPersonalRelationPregnancyPrePregOther.Checked = obj.TidligereGraviditeterAndet;
            textBoxPersonalRelationPregnancyPrePregComments.Text = obj.TidligereGraviditeterBemaerkninger;

            // The same three-box mapping is used for PreviousBirths as for PreviousPregnancies,
            // with the same clear-then-check order.
            CheckBoxPersonalRelationPregnancyPreBirYes.Checked = false;
            CheckBoxPersonalRelationPregnancyPreBirNo.Checked = false;
            CheckBoxPersonalRelationPregnancyPreBirNA.Checked = false;
            switch (obj.PreviousBirths)
            {
                case choices.yes:
                    CheckBoxPersonalRelationPregnancyPreBirYes.Checked = true;
                    break;
                case choices.no:
                    CheckBoxPersonalRelationPregnancyPreBirNo.Checked = true;
                    break;
                case choices.dontknow:
                    CheckBoxPersonalRelationPregnancyPreBirNA.Checked = true;
                    break;
                default:
                    break;
            }

            CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked =
                obj.TidligereFoedslerIngenKomplikationer;
            checkBoxPersonalRelationPregnancyPreBirComplications.Checked =
                obj.TidligereFoedslerKomplikationer;
            checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked =
                obj.TidligereFoedslerHarMistetBarn;
            checkBoxPersonalRelationPregnancyPreBirOther.Checked = obj.TidligereFoedslerAndet;

            // The same MinDate..MaxDate rule applies to AktuelGraviditetTermin; a value outside
            // the picker's range throws before any of the later fields are filled.
            DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Value = (obj.AktuelGraviditetTermin);
            // An empty, null or whitespace-only birth place selects the combo's first entry, which
            // fillDataObj treats as no choice. SelectedIndex = 0 needs the list to hold at least
            // one item; otherwise it throws ArgumentOutOfRangeException.
            if (string.IsNullOrWhiteSpace(obj.AktuelGraviditetPlanlagtFoedested))
            {
                ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedIndex = 0;
            }
            else
            {
                // Otherwise the stored string is selected by value through SelectedValue rather
                // than by position, so it must equal the value of one of the combo's items.
                ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedValue = obj
                    .AktuelGraviditetPlanlagtFoedested;
            }

            checkBoxPersonalRelationPregnancyBirthPlaceHome.Checked =
                obj.AktuelGraviditetPlanlagtFoedestedHjemme;
            checkBoxPersonalRelationPregnancyBirthPlaceClinic.Checked =
                obj.AktuelGraviditetPlanlagtFoedestedKlinik;

            checkBoxPersonalRelationPregnancyContactsMidwife.Checked =
                obj.AktuelGraviditetKontakterJordmoder;
            checkBoxPersonalRelationPregnancyContactDoctor.Checked =
                obj.AktuelGraviditetKontakterEgenLaege;
            checkBoxPersonalRelationPregnancyContactSpecialist.Checked =
                obj.AktuelGraviditetKontakterSpeciallaege;
            CheckBoxPersonalRelationPregnancyContactsSocWorker.Checked =
                obj.AktuelGraviditetKontakterSagsbehandler;
            checkBoxPersonalRelationPregnancyContactsClass.Checked =
                obj.AktuelGraviditetKontakterDeltagetIForaeldreforberedelse;
            checkBoxPersonalRelationPregnancyContactsOthers.Checked =
                obj.AktuelGraviditetKontakterAndreKontakter;
            // The free-text list of other contacts is copied separately from its check box, and
            // here neither one depends on the other.
            textBoxPersonalRelationPregnancyContactsOthers.Text = obj.AktuelGraviditetKontakterAndre;

            checkBoxPersonalRelationPregnancyCurPregNoComments.Checked =
                obj.AktuelGraviditetIngenKomplikationer;
            CheckBoxPersonalRelationPregnancyCurPregComplication.Checked =
                obj.AktuelGraviditetKomplikationer;
            CheckBoxPersonalRelationPregnancyCurPregExperience.Checked =
                obj.AktuelGraviditetForaeldrenesOplevelseAfGraviditeten;
            checkBoxPersonalRelationPregnancyCurPregOther.Checked = obj.AktuelGraviditetAndet;
            textBoxPersonalRelationPregnancyCurPregComments.Text = obj.AktuelGraviditetBemaerkninger;
            checkBoxPersonalRelationPregnancyCurPregReferred.Checked = obj.AktuelGraviditetHenvist;

            // The mother's state flags and the expectations and family sections below follow the
            // same pattern: independent check boxes, one comment box and a referred flag per
            // section.
            checkBoxPersonalRelationPregnancyMotherNoComments.Checked =
                obj.MorsPsykiskeTilstandIngenBemaerkninger;
            checkBoxPersonalRelationPregnancyMotherSad.Checked =
                obj.MorsPsykiskeTilstandKedAfDetTrist;
            checkBoxPersonalRelationPregnancyMotherlAnxious.Checked = obj.MorsPsykiskeTilstandAngst;
            checkBoxPersonalRelationPregnancyMotherSleep.Checked =
                obj.MorsPsykiskeTilstandSoevnproblemer;
            checkBoxPersonalRelationPregnancyMotherFear.Checked =
                obj.MorsPsykiskeTilstandBangeForFoedslen;
            checkBoxPersonalRelationPregnancyMotherOther.Checked = obj.MorsPsykiskeTilstandAndet;
            TextBoxPersonalRelationPregnancyMotherComments.Text =
                obj.MorsPsykiskeTilstandBemaerkninger;
            checkBoxPersonalRelationPregnancyMotherRefeered.Checked =
                obj.MorsPsykiskeTilstandHenvist;

            checkBoxPersonalRelationPregnancyExpectations.Checked =
                obj.ForventningerIngenBemaerkninger;
            checkBoxPersonalRelationExpectationsParentRole.Checked =
                obj.ForventningerTilForaeldrerollen;
            checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked =
                obj.ForventningerForaeldrenesOpvaekst;
            checkBoxPersonalRelationPregnancyExpectationsForChild.Checked =
                obj.ForventningerForventningerTilBarnet;
            checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked =
                obj.ForventningerAmning;
            checkBoxPersonalRelationExpectationsOther.Checked = obj.ForventningerAndet;
            textBoxPersonalRelationPregnancyExpectationsComments.Text =
                obj.ForventningerBemaerkninger;
            checkBoxPersonalRelationPregnancyExperienceRefeered.Checked =
                obj.ForventningerHenvist;

            checkBoxPersonalRelationPregnancyfamilyNoComments.Checked =
                obj.FamilieforholdIngenBemaerkninger;
            checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked =
                obj.FamilieforholdMistetNaertstaaende;
            checkBoxPersonalRelationPregnancyFamilyChildCare.Checked =
                obj.FamilieforholdHarAnbragtBarn;
            checkBoxPersonalRelationPregnancyFamilyOther.Checked = obj.FamilieforholdAndet;
            textBoxPersonalRelationPregnancyFamilyComments.Text = obj.FamilieforholdBemaerkninger;
            checkBoxPersonalRelationPregnancyFamilyRefeered.Checked = obj.FamilieforholdHenvist;
            // The network and special-circumstances boxes are filled here in the opposite order
            // from fillDataObj. The order has no effect, because each line copies one independent
            // value.
            checkBoxPersonalRelationPregnancyFamilyNetwork.Checked =
                obj.FamilieforholdNetvaerk;
            checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked =
                obj.FamilieforholdSaerligeLivsvilkaar;
        }


        /// <summary>
        /// Copies every control back into obj and returns that same instance, so the caller can use
        /// either the argument or the result. obj must not be null. Members this method does not
        /// assign keep their values, and so does AktuelGraviditetPlanlagtFoedested when the combo
        /// sits at its first entry.
        /// </summary>
        internal PregnancyJournalSchemaDataObject fillDataObj(PregnancyJournalSchemaDataObject obj)
        {
            // The picker value includes the time of day the control holds. After clearGUI, for
            // example, it carries the moment of the reset, not midnight.
            obj.DokumenteretDato = DateTimePickerPersonalRelationPregnancyVisitDate.Value;

            obj.TilStedeMor = checkBoxPersonalRelationPregnancyMotherPresent.Checked;
            obj.TilStedeFar = checkBoxPersonalRelationPregnancyFatherPresent.Checked;
            obj.TilStedeAndre = checkBoxPersonalRelationPregnancyOthersPresent.Checked;

            // Start from undetermined so that no checked box means no answer. The if/else chain
            // then gives Yes priority over No, and No over NA. Example: with Yes and NA both
            // checked the result is choices.yes, and NA is ignored.
            obj.PreviousPregnancies = choices.undetermined;
            if (checkBoxPersonalRelationPregnancyPrePregYes.Checked)
                obj.PreviousPregnancies = choices.yes;
            else if (checkBoxPersonalRelationPregnancyPrePregNo.Checked)
                obj.PreviousPregnancies = choices.no;
            else if (checkBoxPersonalRelationPregnancyPrePregNA.Checked)
                obj.PreviousPregnancies = choices.dontknow;

            obj.TidligereGraviditeterIngenKomplikationer =
                checkBoxPersonalRelationPragnancyPrePregNoCom.Checked;
            obj.TidligereGraviditeterPsykiskeKomplikationer =
                checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked;
            obj.TidligereGraviditeterFysiskeKomplikationer =
                checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked;
            obj.TidligereGraviditeterAndet = checkBoxPersonalRelationPregnancyPrePregOther.Checked;
            obj.TidligereGraviditeterBemaerkninger = textBoxPersonalRelationPregnancyPrePregComments.Text;

            // PreviousBirths uses the same precedence: Yes, then No, then NA, else undetermined.
            obj.PreviousBirths = choices.undetermined;
            if (CheckBoxPersonalRelationPregnancyPreBirYes.Checked)
                obj.PreviousBirths = choices.yes;
            else if (CheckBoxPersonalRelationPregnancyPreBirNo.Checked)
                obj.PreviousBirths = choices.no;
            else if (CheckBoxPersonalRelationPregnancyPreBirNA.Checked)
                obj.PreviousBirths = choices.dontknow;

            obj.TidligereFoedslerIngenKomplikationer =
                CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked;
            obj.TidligereFoedslerKomplikationer =
                checkBoxPersonalRelationPregnancyPreBirComplications.Checked;
            obj.TidligereFoedslerHarMistetBarn =
                checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked;
            obj.TidligereFoedslerAndet = checkBoxPersonalRelationPregnancyPreBirOther.Checked;

            obj.AktuelGraviditetTermin = DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Value;
            // Index 0 is the no-choice entry, and -1 means nothing is selected; in both cases the
            // property is not written, so a value already on obj is kept rather than cleared.
            // Example: obj arrives with a birth place, the user picks the first entry, and the
            // returned object still holds the old birth place.
            if (ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedIndex > 0)
            {
                // ToString turns the selected item's value into the stored string, which requires
                // SelectedValue to be non-null whenever the index is above 0.
                obj.AktuelGraviditetPlanlagtFoedested =
                    ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedValue.ToString();
            }

            obj.AktuelGraviditetPlanlagtFoedestedHjemme =
                checkBoxPersonalRelationPregnancyBirthPlaceHome.Checked;
            obj.AktuelGraviditetPlanlagtFoedestedKlinik =
                checkBoxPersonalRelationPregnancyBirthPlaceClinic.Checked;

            obj.AktuelGraviditetKontakterJordmoder =
                checkBoxPersonalRelationPregnancyContactsMidwife.Checked;
            obj.AktuelGraviditetKontakterEgenLaege =
                checkBoxPersonalRelationPregnancyContactDoctor.Checked;
            obj.AktuelGraviditetKontakterSpeciallaege =
                checkBoxPersonalRelationPregnancyContactSpecialist.Checked;
            obj.AktuelGraviditetKontakterSagsbehandler =
                CheckBoxPersonalRelationPregnancyContactsSocWorker.Checked;
            obj.AktuelGraviditetKontakterDeltagetIForaeldreforberedelse =
                checkBoxPersonalRelationPregnancyContactsClass.Checked;
            obj.AktuelGraviditetKontakterAndreKontakter =
                checkBoxPersonalRelationPregnancyContactsOthers.Checked;
            // A TextBox's Text never returns null, so this member and the other comment strings
            // always come back as a string, possibly empty.
            obj.AktuelGraviditetKontakterAndre = textBoxPersonalRelationPregnancyContactsOthers.Text;

            obj.AktuelGraviditetIngenKomplikationer =
                checkBoxPersonalRelationPregnancyCurPregNoComments.Checked;
            obj.AktuelGraviditetKomplikationer =
                CheckBoxPersonalRelationPregnancyCurPregComplication.Checked;
            obj.AktuelGraviditetForaeldrenesOplevelseAfGraviditeten =
                CheckBoxPersonalRelationPregnancyCurPregExperience.Checked;
            obj.AktuelGraviditetAndet = checkBoxPersonalRelationPregnancyCurPregOther.Checked;
            obj.AktuelGraviditetBemaerkninger = textBoxPersonalRelationPregnancyCurPregComments.Text;
            // Each section's referred flag is copied like any other check box; nothing here ties
            // it to that section's other flags.
            obj.AktuelGraviditetHenvist = checkBoxPersonalRelationPregnancyCurPregReferred.Checked;

            obj.MorsPsykiskeTilstandIngenBemaerkninger =
                checkBoxPersonalRelationPregnancyMotherNoComments.Checked;
            obj.MorsPsykiskeTilstandKedAfDetTrist =
                checkBoxPersonalRelationPregnancyMotherSad.Checked;
            obj.MorsPsykiskeTilstandAngst = checkBoxPersonalRelationPregnancyMotherlAnxious.Checked;
            obj.MorsPsykiskeTilstandSoevnproblemer =
                checkBoxPersonalRelationPregnancyMotherSleep.Checked;
            obj.MorsPsykiskeTilstandBangeForFoedslen =
                checkBoxPersonalRelationPregnancyMotherFear.Checked;
            obj.MorsPsykiskeTilstandAndet = checkBoxPersonalRelationPregnancyMotherOther.Checked;
            obj.MorsPsykiskeTilstandBemaerkninger = TextBoxPersonalRelationPregnancyMotherComments.Text;
            obj.MorsPsykiskeTilstandHenvist = checkBoxPersonalRelationPregnancyMotherRefeered.Checked;

            obj.ForventningerIngenBemaerkninger =
                checkBoxPersonalRelationPregnancyExpectations.Checked;
            obj.ForventningerTilForaeldrerollen =
                checkBoxPersonalRelationExpectationsParentRole.Checked;
            obj.ForventningerForaeldrenesOpvaekst =
                checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked;
            obj.ForventningerForventningerTilBarnet =
                checkBoxPersonalRelationPregnancyExpectationsForChild.Checked;
            obj.ForventningerAmning =
                checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked;
            obj.ForventningerAndet = checkBoxPersonalRelationExpectationsOther.Checked;
            obj.ForventningerBemaerkninger = textBoxPersonalRelationPregnancyExpectationsComments.Text;
            obj.ForventningerHenvist = checkBoxPersonalRelationPregnancyExperienceRefeered.Checked;

            obj.FamilieforholdIngenBemaerkninger = checkBoxPersonalRelationPregnancyfamilyNoComments.Checked;
            obj.FamilieforholdMistetNaertstaaende = checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked;
            obj.FamilieforholdHarAnbragtBarn = checkBoxPersonalRelationPregnancyFamilyChildCare.Checked;
            obj.FamilieforholdAndet = checkBoxPersonalRelationPregnancyFamilyOther.Checked;
            obj.FamilieforholdBemaerkninger = textBoxPersonalRelationPregnancyFamilyComments.Text;
            obj.FamilieforholdHenvist = checkBoxPersonalRelationPregnancyFamilyRefeered.Checked;
            obj.FamilieforholdSaerligeLivsvilkaar =
                checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked;
            obj.FamilieforholdNetvaerk = checkBoxPersonalRelationPregnancyFamilyNetwork.Checked;

            // The same reference passed in is returned; no copy is made, so changes are visible
            // through the caller's original variable.
            return obj;
        }


        /// <summary>
        /// Resets the form to a blank state without touching any data object: check boxes off, text
        /// boxes and the two info labels emptied, both pickers set to the current date and time,
        /// and the birth-place combo at its first entry. Read back through fillDataObj, a cleared
        /// form gives undetermined for both three-box answers and empty strings for the texts, and
        /// leaves AktuelGraviditetPlanlagtFoedested unchanged on the target object.
        /// </summary>
        internal void clearGUI()
        {
            // Assigning null to a control's Text stores an empty string, so these labels and the
            // text boxes below read back as empty rather than null.
            labelCreator.Text = null;
            labelPersonalRelationPregnancyCreationDateValue.Text = null;

            // DateTime.Now is the default for both dates on a blank form. It includes the time of
            // day, which fillDataObj passes on unchanged.
            DateTimePickerPersonalRelationPregnancyVisitDate.Value = DateTime.Now;

            checkBoxPersonalRelationPregnancyMotherPresent.Checked = false;
            checkBoxPersonalRelationPregnancyFatherPresent.Checked = false;
            checkBoxPersonalRelationPregnancyOthersPresent.Checked = false;
            // Clearing all three answer boxes for each question is what makes fillDataObj report
            // choices.undetermined after a reset.
            checkBoxPersonalRelationPregnancyPrePregYes.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregNo.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregNA.Checked = false;
            checkBoxPersonalRelationPragnancyPrePregNoCom.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregMentalCom.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregPhysicalCom.Checked = false;
            checkBoxPersonalRelationPregnancyPrePregOther.Checked = false;
            textBoxPersonalRelationPregnancyPrePregComments.Text = null;
            CheckBoxPersonalRelationPregnancyPreBirYes.Checked = false;
            CheckBoxPersonalRelationPregnancyPreBirNo.Checked = false;
            CheckBoxPersonalRelationPregnancyPreBirNA.Checked = false;
            CheckBoxPersonalRelationPregnancyPreBirNoComments.Checked = false;
            checkBoxPersonalRelationPregnancyPreBirComplications.Checked = false;
            checkBoxPersonalRelationPregnancyPreBirHasLostChild.Checked = false;
            checkBoxPersonalRelationPregnancyPreBirOther.Checked = false;

            // Both pickers are reset to the same current moment, so a blank form shows the visit
            // date and the due date as today.
            DateTimePickerPersonalRelationPregnancyBirthPlaceDate.Value = DateTime.Now;
            // Index 0 is the same no-choice entry that fillGUI selects for an empty birth place,
            // and the combo must hold at least one item.
            ComboBoxPersonalRelationPregnancyBirthPlaceExpected.SelectedIndex = 0;
            checkBoxPersonalRelationPregnancyBirthPlaceClinic.Checked = false;
            checkBoxPersonalRelationPregnancyBirthPlaceHome.Checked = false;
            checkBoxPersonalRelationPregnancyContactsMidwife.Checked = false;
            checkBoxPersonalRelationPregnancyContactDoctor.Checked = false;
            checkBoxPersonalRelationPregnancyContactSpecialist.Checked = false;
            CheckBoxPersonalRelationPregnancyContactsSocWorker.Checked = false;
            checkBoxPersonalRelationPregnancyContactsClass.Checked = false;
            checkBoxPersonalRelationPregnancyContactsOthers.Checked = false;
            textBoxPersonalRelationPregnancyContactsOthers.Text = null;
            checkBoxPersonalRelationPregnancyCurPregNoComments.Checked = false;
            CheckBoxPersonalRelationPregnancyCurPregComplication.Checked = false;
            CheckBoxPersonalRelationPregnancyCurPregExperience.Checked = false;
            checkBoxPersonalRelationPregnancyCurPregOther.Checked = false;
            textBoxPersonalRelationPregnancyCurPregComments.Text = null;
            checkBoxPersonalRelationPregnancyCurPregReferred.Checked = false;

            // The mother, expectations and family sections are reset in the same grouping that
            // fillGUI uses, one block per section.
            checkBoxPersonalRelationPregnancyMotherNoComments.Checked = false;
            checkBoxPersonalRelationPregnancyMotherSad.Checked = false;
            checkBoxPersonalRelationPregnancyMotherlAnxious.Checked = false;
            checkBoxPersonalRelationPregnancyMotherSleep.Checked = false;
            checkBoxPersonalRelationPregnancyMotherFear.Checked = false;
            checkBoxPersonalRelationPregnancyMotherOther.Checked = false;
            TextBoxPersonalRelationPregnancyMotherComments.Text = null;
            checkBoxPersonalRelationPregnancyMotherRefeered.Checked = false;

            checkBoxPersonalRelationPregnancyExpectations.Checked = false;
            checkBoxPersonalRelationExpectationsParentRole.Checked = false;
            checkBoxPersonalRelationPregnancyExpectationsChildhood.Checked = false;
            checkBoxPersonalRelationPregnancyExpectationsForChild.Checked = false;
            checkBoxPersonalRelationPregnancyExpectationsBreastfeeding.Checked = false;
            checkBoxPersonalRelationExpectationsOther.Checked = false;
            textBoxPersonalRelationPregnancyExpectationsComments.Text = null;
            checkBoxPersonalRelationPregnancyExperienceRefeered.Checked = false;

            // Every control that fillGUI assigns itself is reset here, including the network and
            // special-circumstances boxes, so no value it showed for the last record stays on the
            // blank form.
            checkBoxPersonalRelationPregnancyfamilyNoComments.Checked = false;
            checkBoxPersonalRelationPregnancyFamilyLostRelative.Checked = false;
            checkBoxPersonalRelationPregnancyFamilyChildCare.Checked = false;
            checkBoxPersonalRelationPregnancyFamilyOther.Checked = false;
            textBoxPersonalRelationPregnancyFamilyComments.Text = null;
            checkBoxPersonalRelationPregnancyFamilyRefeered.Checked = false;
            checkBoxPersonalRelationPregnancyFamilyNetwork.Checked = false;
            checkBoxPersonalRelationPregnancyFamilySpecialCircumstances.Checked = false;
        }
    }
}
