/*
 * Copies the child edit form's controls into a ChildObject and a ChildDetailsObject, and pushes a
 * few stored values back into the controls. populateObject writes into both objects in place. Text
 * boxes are copied as they stand. Numeric text is parsed into nullable ints, and combo boxes map
 * their first entry or a "-1" value to null. Tri-state controls pass their NullableValue.
 * ChildChanged goes the other way for the Zero-period living arrangements, the archived flag and
 * the language fields. In populateObject some blocks read values assigned earlier in the same
 * call, so the order of its steps matters.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Framework;
using System.Diagnostics;
using log4net;

namespace PrireRel.ObdeRa.Child.UI.EditChild {
    public partial class EditChildControl : UserControl {
        /// <summary>
        /// Overwrites the fields of both objects from the current control state, so both arguments
        /// must be non-null. A field is left with its earlier value only where a combo box has no
        /// selection at all (index -1), as for the physiotherapist, healthcare persons and doctor.
        /// Everything else is reassigned on each call. Any text reaching int.Parse must be a plain
        /// integer, because only the empty case is guarded.
        /// </summary>
        public void populateObject(ChildObject child, ChildDetailsObject childDetails) {
            log.Debug("populateObject - begin");

            child.FirstName = textBoxFirstName.Text;
            child.LastName = textBoxLastName.Text;
            child.calledName = textBox1.Text;
            child.PrimaryPhone = textBoxTelephone.Text;
            child.PrimaryEmail = textBoxEmail.Text;
            child.primaryAddress = textBoxAddress.Text;
            try {
                // An empty or non-numeric zip, or a number too large for an int, is caught and
                // stored as null.
                child.primaryZipCode = Int32.Parse(textBoxZip.Text);
            }
            catch (Exception ex) when (ex is FormatException || ex is OverflowException) {
                child.primaryZipCode = null;
            }
            // Index 0 is the unset entry and becomes null. Any other entry's SelectedValue is cast
            // to string and parsed, so the list values must be numeric strings, e.g. "3" becomes
            // 3. Unlike the family category below, an index of -1 does not map to null here.
            if (comboBoxStatusPrimary.SelectedIndex == 0) {
                child.Status = null;
            } else {
                child.Status = int.Parse((string)comboBoxStatusPrimary.SelectedValue);
            }
            if (comboBoxStatusSecondary.SelectedIndex == 0) {
                child.StatusSecondary = null;
            } else {
                child.StatusSecondary = int.Parse((string)comboBoxStatusSecondary.SelectedValue);
            }

            log.Debug("populateObject - family information tab");
            childDetails.SecondaryAddress = textBoxSecondaryAddress.Text;
            // Reset to null first, so an empty or unparsable secondary zip leaves null rather than
            // an earlier value. For example, "8000" stores 8000 and "80a0" stores null. TryParse
            // already returns false for "", so the empty check only short-circuits it.
            childDetails.SecondaryZipCode = null;
            int secondaryZipCode;
            if (textBoxSecondaryZipCode.Text != "" && Int32.TryParse(textBoxSecondaryZipCode.Text, out secondaryZipCode)) {
                childDetails.SecondaryZipCode = secondaryZipCode;
            }

            childDetails.NetworkZero = choiceNetworkZero.Value;
            childDetails.NetworkFive = choiceNetworkFive.Value;
            childDetails.NetworkPreSchool = choiceNetworkPreSchool.Value;
            childDetails.NetworkPostSchool = choiceNetworkPostSchool.Value;

            childDetails.HasProblematicConditionsOfParenthood = CheckBoxYesNoIssuesInParenthood.Value;
            childDetails.ProblematicConditionsOfParenthoodNote = textBoxIssuesWithParenthood.Text;

            childDetails.LivingWithBothParentsZero = CheckBoxYesNoLivingWithBothParentsZero.Value;
            childDetails.LivingWithBothParentsFive = CheckBoxYesNoLivingWithBothParentsFive.NullableValue;
            childDetails.LivingWithBothParentsPreSchool = CheckBoxYesNoLivingWithBothParentsPreSchool.NullableValue;
            childDetails.LivingWithBothParentsPostSchool = CheckBoxYesNoLivingWithBothParentsPostSchool.NullableValue;

            childDetails.LivingWithMotherZero = CheckBoxLivingWithMotherZero.NullableValue;
            childDetails.LivingWithMotherFive = CheckBoxLivingWithMotherFive.NullableValue;
            childDetails.LivingWithMotherPreSchool = CheckBoxLivingWithMotherPreSchool.NullableValue;
            childDetails.LivingWithMotherPostSchool = CheckBoxLivingWithMotherPostSchool.NullableValue;

            childDetails.LivingWithFatherZero = CheckBoxLivingWithFatherZero.NullableValue;
            childDetails.LivingWithFatherFive = CheckBoxLivingWithFatherFive.NullableValue;
            childDetails.LivingWithFatherPreSchool = CheckBoxLivingWithFatherPreSchool.NullableValue;
            childDetails.LivingWithFatherPostSchool = CheckBoxLivingWithFatherPostSchool.NullableValue;

            childDetails.LivingWithBothParentsPartTimeZero = CheckBoxLivesWithBothPartTimeZero.NullableValue;
            childDetails.LivingWithBothParentsPartTimeFive = CheckBoxLivesWithBothPartTimeFive.NullableValue;
            childDetails.LivingWithBothParentsPartTimePreSchool = CheckBoxLivesWithBothPartTimePreSchool.NullableValue;
            childDetails.LivingWithBothParentsPartTimePostSchool = CheckBoxLivesWithBothPartTimePostSchool.NullableValue;

            childDetails.LivingWithOthersZero = CheckBoxLivesWithOthersZero.NullableValue;
            childDetails.LivingWithOthersFive = CheckBoxLivesWithOthersFive.NullableValue;
            childDetails.LivingWithOthersPreSchool = CheckBoxLivesWithOthersPreSchool.NullableValue;
            childDetails.LivingWithOthersPostSchool = CheckBoxLivesWithOthersPostSchool.NullableValue;

            childDetails.LivingWithOthersDescriptionZero = textBoxLivesWithOthersTextZero.Text;
            childDetails.LivingWithOthersDescriptionFive = textBoxLivesWithOthersTextFive.Text;
            childDetails.LivingWithOthersDescriptionPreSchool = textBoxLivesWithOthersTextPreSchool.Text;
            childDetails.LivingWithOthersDescriptionPostSchool = textBoxLivesWithOthersTextPostSchool.Text;

            //Set LivingWithOthersDescription to null if it has no value yes
            if (childDetails.LivingWithOthersZero == null || childDetails.LivingWithOthersZero.Value != choices.yes) {
                // These four checks read the LivingWithOthers values assigned just above, so they
                // must stay after those assignments. A description typed while the answer is no or
                // unset is dropped. For example, LivingWithOthersFive set to no with text in its
                // box stores a null description.
                childDetails.LivingWithOthersDescriptionZero = null;
            }

            if (childDetails.LivingWithOthersFive == null || childDetails.LivingWithOthersFive.Value != choices.yes) {
                childDetails.LivingWithOthersDescriptionFive = null;
            }

            if (childDetails.LivingWithOthersPreSchool == null || childDetails.LivingWithOthersPreSchool.Value != choices.yes) {
                childDetails.LivingWithOthersDescriptionPreSchool = null;
            }

            if (childDetails.LivingWithOthersPostSchool == null || childDetails.LivingWithOthersPostSchool.Value != choices.yes) {
                childDetails.LivingWithOthersDescriptionPostSchool = null;
            }

            childDetails.ChildOfDifferentMarriageZero = CheckBoxYesNoChildrenOfDifferentMarriagesZero.NullableValue;
            childDetails.ChildOfDifferentMarriageFive = CheckBoxYesNoChildrenOfDifferentMarriagesFive.NullableValue;
            childDetails.ChildOfDifferentMarriagePreSchool = CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.NullableValue;
            childDetails.ChildOfDifferentMarriagePostSchool = CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.NullableValue;

            log.Debug("populateObject - childDetails status tab");
            childDetails.HealthRiskInHousing = CheckBoxYesNoHealthIssuesInHousing.Value;
            childDetails.HealthRiskInHousingNote = textBoxHealthIssuesInHousing.Text;
            childDetails.PregnancyProblems = CheckBoxYesNoProblemsDuringPregnancy.Value;

            childDetails.FertilityTreatment = CheckBoxYesNoFertilityTreatment.Value;

            childDetails.FosterChild = checkBoxFosterChild.Checked;

            childDetails.AdoptedChild = checkBoxAdopted.Checked;
            // Only an exactly empty box maps to null. int.Parse accepts surrounding spaces, so " 2
            // " gives 2, but a box holding only spaces is not "" and goes to int.Parse.
            childDetails.AdoptedAgeYears = (textBoxAdoptionAgeYrs.Text == "") ? (int?)null : int.Parse(textBoxAdoptionAgeYrs.Text);
            childDetails.AdoptedAgeMonths = (textBoxAdoptionAgeMonths.Text == "") ? (int?)null : int.Parse(textBoxAdoptionAgeMonths.Text);

            // The check box is stored as the integer 1 or 0, not as a bool.
            childDetails.MultipleBirth = checkBoxMultipleBirth.Checked ? 1 : 0;

            // The "-1" entry becomes an empty string here, not null. The int fields that follow
            // store null for the same entry.
            childDetails.AdoptedFrom = (string)comboBoxAdoptionCountry.SelectedValue == "-1" ? "" : (string)comboBoxAdoptionCountry.SelectedValue;

            // The "-1" entry becomes null. Any other value is the list's string value parsed as an
            // int, e.g. "4" becomes 4.
            childDetails.IntepreterRequiredFrom = (string)comboBoxIntepreterRequiredFrom.SelectedValue == "-1" ? (int?)null : int.Parse((string)comboBoxIntepreterRequiredFrom.SelectedValue);
            childDetails.NativeLanguage = (string)comboBoxNativeLanguage.SelectedValue == "-1" ? (int?)null : int.Parse((string)comboBoxNativeLanguage.SelectedValue);
            // The test SelectedIndex > 0 also sends "no selection" (-1) to null. The status combo
            // boxes above test only for index 0.
            if (comboBoxFamilyCategory.SelectedIndex > 0) {
                child.FamilyCategory = int.Parse((string)comboBoxFamilyCategory.SelectedValue);
            } else {
                child.FamilyCategory = null;
            }
            childDetails.PrimaryLanguage = textBoxLanguageSpoken.Text;
            childDetails.IntepreterRequired = CheckBoxYesNoIntepreterRequired.Value;

            // Trim makes a box holding only spaces count as empty, so "   " stores null. In
            // contrast, the adoption and day-care fields compare the raw text with "".
            childDetails.MothersChildNo = (textBoxMothersChildNo.Text.Trim() == "") ? (int?)null : int.Parse(textBoxMothersChildNo.Text.Trim());
            childDetails.FathersChildNo = (textBoxFathersChildNo.Text.Trim() == "") ? (int?)null : int.Parse(textBoxFathersChildNo.Text.Trim());
            childDetails.ParentalLeaveMother = (textBoxMaternityLeaveMother.Text.Trim() == "") ? (int?)null : int.Parse(textBoxMaternityLeaveMother.Text.Trim());
            childDetails.ParentalLeaveFather = (textBoxMaternityLeaveFather.Text.Trim() == "") ? (int?)null : int.Parse(textBoxMaternityLeaveFather.Text.Trim());

            log.Debug("populateObject - administration tab");
            child.Passive = checkBoxPassive.Checked;
            childDetails.PermissionToFowardToMunicipal = (string)comboBoxForwardMunicipal.SelectedValue == "-1" ? (int?)null : int.Parse((string)comboBoxForwardMunicipal.SelectedValue);
            child.IsPhoneNumberSecret = checkBoxIsPhoneNumberProtected.Checked;
            child.AddressProtection = checkBoxProtectedAddress.Checked;
            childDetails.LockRecipients = checkBoxLockRecipients.Checked;
            // Index 0 is the "none" entry. With no selection at all (-1) the recipient is also
            // stored as null.
            if (comboBoxNotificationRecipient.SelectedIndex <= 0) {
                childDetails.NotificationRecipient = null;
            } else {
                childDetails.NotificationRecipient = comboBoxNotificationRecipient.SelectedValue.ToString();
            }
            // Only index 0 clears the recipient. The selected value is stored through ToString as
            // a string, not parsed to an int.
            if (comboBoxPrimaryDKALRecipient.SelectedIndex == 0) {
                childDetails.PrimaryDKALRecipient = null;
            } else {
                childDetails.PrimaryDKALRecipient = comboBoxPrimaryDKALRecipient.SelectedValue.ToString();
            }

            if (comboBoxSecondaryDKALRecipient.SelectedIndex == 0) {
                childDetails.SecondaryDKALRecipient = null;
            } else {
                childDetails.SecondaryDKALRecipient = comboBoxSecondaryDKALRecipient.SelectedValue.ToString();
            }

            log.Debug("populateObject - healthcare");
            // With no selection (-1) the property keeps whatever value the object already had, and
            // only a warning is logged. Index 0 clears it to null, and any other entry is parsed
            // from SelectedValue.ToString(). The healthcare persons and doctor further down follow
            // the same three-way rule.
            if (comboBoxPhysioTherapist.SelectedIndex != -1) {
                child.Physiotherapist = (comboBoxPhysioTherapist.SelectedIndex == 0) ? (int?)null : int.Parse(comboBoxPhysioTherapist.SelectedValue.ToString());
            } else {
                log.Warn("invalid selection in the comboBoxPhysioTherapist, not touching the childobject");
            }
            childDetails.ParticipatedInOpenday = checkBoxOpenHouse.Checked;

            // Equals is called on SelectedValue itself, so the combo box must have a selected
            // value here. A string value "-1" maps to null; any other value is parsed, e.g. "7"
            // becomes 7.
            child.localArea = (comboBoxLocalArea.SelectedValue.Equals("-1")) ? (int?)null : int.Parse(comboBoxLocalArea.SelectedValue.ToString());
            childDetails.IsLocalAreaLocked = checkBoxDistrictLocked.Checked;

            // A null SelectedValue or index 0 stores null, and any other entry is parsed. The
            // inner null test repeats the outer one, so only the index check matters inside the
            // branch.
            if (comboBoxDistrict.SelectedValue != null) {
                child.District = (comboBoxDistrict.SelectedValue == null || comboBoxDistrict.SelectedIndex == 0) ? (int?)null : int.Parse(comboBoxDistrict.SelectedValue.ToString());
            } else {
                child.District = null;
            }

            log.Debug("populateObject - responsibility tab");

            childDetails.InDaycare = (checkBoxInDayCare.Checked);
            childDetails.InDayCareStartYear = (textBoxInDayCareStartYear.Text == "") ? (int?)null : int.Parse(textBoxInDayCareStartYear.Text);
            childDetails.InDayCareStartMonth = (textBoxInDayCareStartMonth.Text == "") ? (int?)null : int.Parse(textBoxInDayCareStartMonth.Text);
            childDetails.InstitutionName = textBoxInstitutionName.Text;
            childDetails.DaycareType = choiceDayCareOffer.Value;
            // The free-text day-care description is kept only when the chosen type is other.
            // Otherwise it is set to an empty string, not null as the lives-with-others
            // descriptions are.
            if (childDetails.DaycareType != null && childDetails.DaycareType.Value == choices.other) {
                childDetails.OtherDayCare = textBoxOtherDayCare.Text;
            } else {
                childDetails.OtherDayCare = "";
            }

            childDetails.AttendAfterSchoolClub = CheckBoxYesNoAttendAfterSchoolClub.NullableValue;
            // The club name is kept only for a yes answer. A no or unset answer stores an empty
            // string, so text left in the box is discarded.
            if (childDetails.AttendAfterSchoolClub != null && childDetails.AttendAfterSchoolClub.Value == choices.yes) {
                childDetails.AfterSchoolClubName = textBoxAfterSchoolClubName.Text;
            } else {
                childDetails.AfterSchoolClubName = "";
            }

            childDetails.PartnerPhysician = textBoxPhysician.Text;
            childDetails.PartnerCaseWorker = textBoxCaseWorkerName.Text;
            childDetails.PartnerInterpreter = textBoxIntepreterName.Text;
            childDetails.PartnerOther1 = textBoxOtherPartner1.Text;
            childDetails.PartnerOther2 = textBoxOtherPartner2.Text;
            childDetails.PartnerOther3 = textBoxOtherPartner3.Text;

            childDetails.HomeCountyCode = (string)comboBoxHomeCounty.SelectedValue == "-1" ? (int?)null : int.Parse((string)comboBoxHomeCounty.SelectedValue);

            log.Debug("populateObject - disabilities tab");

            log.Debug("CHILDS STATUS TAB\t");
            // Both flags start false for each period. Choice3 sets both to true. Otherwise Choice1
            // sets the mother flag and Choice2 the father flag, each on its own. For example,
            // Choice1 and Choice2 without Choice3 give true for both, and no choice gives false
            // for both. The Five, PreSchool and PostSchool blocks below repeat this rule.
            childDetails.AuthorityFatherZero = false;
            childDetails.AuthorityMotherZero = false;
            if (choiceAuthorityZero.Choice3) {
                childDetails.AuthorityFatherZero = true;
                childDetails.AuthorityMotherZero = true;
            }
            else {
                if (choiceAuthorityZero.Choice1) {
                    childDetails.AuthorityMotherZero = true;  
                }
                if (choiceAuthorityZero.Choice2) {
                    childDetails.AuthorityFatherZero = true;
                }
            }
            childDetails.AuthorityFatherFive = false;
            childDetails.AuthorityMotherFive = false;
            if (choiceAuthorityFive.Choice3) {
                childDetails.AuthorityFatherFive = true;
                childDetails.AuthorityMotherFive = true;
            }
            else {
                if (choiceAuthorityFive.Choice1) {
                    childDetails.AuthorityMotherFive = true;
                }
                if (choiceAuthorityFive.Choice2) {
                    childDetails.AuthorityFatherFive = true;
                }
            }
            childDetails.AuthorityFatherPreSchool = false;
            childDetails.AuthorityMotherPreSchool = false;
            if (choiceAuthorityPreSchool.Choice3) {
                childDetails.AuthorityFatherPreSchool = true;
                childDetails.AuthorityMotherPreSchool = true;
            }
            else {
                if (choiceAuthorityPreSchool.Choice1) {
                    childDetails.AuthorityMotherPreSchool = true;
                }
                if (choiceAuthorityPreSchool.Choice2) {
                    childDetails.AuthorityFatherPreSchool = true;
                }
            }
            childDetails.AuthorityFatherPostSchool = false;
            childDetails.AuthorityMotherPostSchool = false;
            if (choiceAuthorityPostSchool.Choice3) {
                childDetails.AuthorityFatherPostSchool = true;
                childDetails.AuthorityMotherPostSchool = true;
            }
            else {
                if (choiceAuthorityPostSchool.Choice1) {
                    childDetails.AuthorityMotherPostSchool = true;
                }
                if (choiceAuthorityPostSchool.Choice2) {
                    childDetails.AuthorityFatherPostSchool = true;
                }
            }

            log.Debug("administration - status");
            child.Archived = checkBoxArchived.Checked;
            childDetails.IsManualEditingAllowed = checkBoxIsManualEditingAllowed.Checked;
            childDetails.PermissionToForwardToOtherMunicipal = CheckBoxYesNoPermissionToForward.Value;

            log.Debug("sygdom og handicap mor");

            log.Debug("rygning i hjemmet");
            // Each period's choice control is copied straight through Value, with no mapping or
            // clearing.
            childDetails.RiskFactorPassiveSmokingZero = choiceExposedSecondHandSmokingZero.Value;
            childDetails.RiskFactorPassiveSmokingFive = choiceExposedSecondHandSmokingFive.Value;
            childDetails.RiskFactorPassiveSmokingPreSchool = choiceExposedSecondHandSmokingPreSchool.Value;
            childDetails.RiskFactorPassiveSmokingPostSchool = choiceExposedSecondHandSmokingPostSchool.Value;

            log.Debug("alkohol mor");
            childDetails.RiskFactorAlcoholAbuseMotherZero = choiceAlchoholAbuseMotherZero.Value;
            childDetails.RiskFactorAlcoholAbuseMotherFive = choiceAlchoholAbuseMotherFive.Value;
            childDetails.RiskFactorAlcoholAbuseMotherPreSchool = choiceAlchoholAbuseMotherPreSchool.Value;

            log.Debug("alkohol far");
            childDetails.RiskFactorAlcoholAbuseFatherZero = choiceAlchoholAbuseFatherZero.Value;
            childDetails.RiskFactorAlcoholAbuseFatherFive = choiceAlchoholAbuseFatherFive.Value;
            childDetails.RiskFactorAlcoholAbuseFatherPreSchool = choiceAlchoholAbuseFatherPreSchool.Value;

            log.Debug("other abuse - mother");
            childDetails.RiskFactorOtherAbuseMotherZero = choiceOtherAbuseMotherZero.Value;
            childDetails.RiskFactorOtherAbuseMotherFive = choiceOtherAbuseMotherFive.Value;
            childDetails.RiskFactorOtherAbuseMotherPreSchool = choiceOtherAbuseMotherPreSchool.Value;

            log.Debug("other abuse - father");
            childDetails.RiskFactorOtherAbuseFatherZero = choiceOtherAbuseFatherZero.Value;
            childDetails.RiskFactorOtherAbuseFatherFive = choiceOtherAbuseFatherFive.Value;
            childDetails.RiskFactorOtherAbuseFatherPreSchool = choiceOtherAbuseFatherPreSchool.Value;

            // Same rule as the physiotherapist: -1 leaves the stored person untouched and logs a
            // warning, 0 clears it, and any other entry is parsed.
            if (comboBoxHealthcarePerson.SelectedIndex != -1) {
                child.HealthcarePerson = (comboBoxHealthcarePerson.SelectedIndex == 0) ? (int?)null : int.Parse(comboBoxHealthcarePerson.SelectedValue.ToString());
            } else {
                log.Warn("invalid selection in the comboBoxHealthcarePerson, not touching the childobject");
            }
            if (comboBoxSecondaryHealthcarePerson.SelectedIndex != -1) {
                child.SecondaryHealthcarePerson = (comboBoxSecondaryHealthcarePerson.SelectedIndex == 0) ? (int?)null : int.Parse(comboBoxSecondaryHealthcarePerson.SelectedValue.ToString());
            } else {
                log.Warn("invalid selection in the comboBoxSecondaryHealthcarePerson, not touching the childobject");
            }
            if (comboBoxAssocPhysician.SelectedIndex != -1) {
                child.Doctor = (comboBoxAssocPhysician.SelectedIndex == 0) ? (int?)null : int.Parse(comboBoxAssocPhysician.SelectedValue.ToString());
            } else {
                log.Warn("invalid selection in the comboBoxAssocPhysician, not touching the childobject");
            }

            log.Debug("mother work status");
            childDetails.EmploymentStatusMotherZero = CheckBoxYesNoEmploymentStatusMotherZero.Value;
            childDetails.EmploymentStatusMotherFive = CheckBoxYesNoEmploymentStatusMotherFive.Value;
            childDetails.EmploymentStatusMotherPreSchool = CheckBoxYesNoEmploymentStatusMotherPreSchool.Value;
            childDetails.EmploymentStatusMotherPostSchool = CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.Value;

            log.Debug("father work status");
            childDetails.EmploymentStatusFatherZero = CheckBoxYesNoEmploymentStatusFatherZero.Value;
            childDetails.EmploymentStatusFatherFive = CheckBoxYesNoEmploymentStatusFatherFive.Value;
            childDetails.EmploymentStatusFatherPreSchool = CheckBoxYesNoEmploymentStatusFatherPreSchool.Value;
            childDetails.EmploymentStatusFatherPostSchool = CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.Value;

            log.Debug("populateObject end");
        }

        /// <summary>
        /// Writes stored values back into the controls. Only the Zero-period living-arrangement
        /// controls, the archived check box and the two language controls are set. All other
        /// controls keep their current state.
        /// </summary>
        internal void ChildChanged(ChildObject child, ChildDetailsObject childDetails) {
            CheckBoxYesNoLivingWithBothParentsZero.NullableValue = childDetails.LivingWithBothParentsZero;
            CheckBoxLivingWithMotherZero.NullableValue = childDetails.LivingWithMotherZero;
            CheckBoxLivingWithFatherZero.NullableValue = childDetails.LivingWithFatherZero;
            CheckBoxLivesWithBothPartTimeZero.NullableValue = childDetails.LivingWithBothParentsPartTimeZero;

            CheckBoxLivesWithOthersZero.NullableValue = childDetails.LivingWithOthersZero;
            // The description box shows the stored text and is enabled only when the answer is
            // yes. Otherwise it is cleared and disabled. This matches populateObject, which stores
            // a null description for any answer but yes.
            if (childDetails.LivingWithOthersZero != null && childDetails.LivingWithOthersZero.Value == choices.yes) {
                textBoxLivesWithOthersTextZero.Text = childDetails.LivingWithOthersDescriptionZero;
                textBoxLivesWithOthersTextZero.Enabled = true;
            } else {
                textBoxLivesWithOthersTextZero.Text = "";
                textBoxLivesWithOthersTextZero.Enabled = false;
            }
            CheckBoxYesNoChildrenOfDifferentMarriagesZero.NullableValue = childDetails.ChildOfDifferentMarriageZero;

            checkBoxArchived.Checked = child.Archived;
            // Without a stored language the combo box is reset to the "-1" entry. The value is
            // turned into a string because the list values are strings, e.g. 12 becomes "12".
            if (childDetails.NativeLanguage != null)
            {
                comboBoxNativeLanguage.SelectedValue = "" + childDetails.NativeLanguage.Value;
            }
            else
            {
                comboBoxNativeLanguage.SelectedValue = "-1";
            }
            textBoxLanguageSpoken.Text = childDetails.PrimaryLanguage;
        }
    }
}
