/*
 * Fills the child edit form from a ChildObject and its ChildDetailsObject, copying each stored
 * value into a text box, check box, combo box or choice control. When a stored value is null, the
 * field gets empty text, index 0 or the "-1" value instead. Along the way it loads the child's
 * entity relations through the data managers to show the related institution and class. Once every
 * control holds its value, it calls ConfigureArchivedGUI and then updateYellowButtonColor. The zip
 * handler turns a four-digit zip typed into either zip box into a city name. toggleOtherDayCare
 * keeps the free-text day-care box enabled only while the fourth day-care choice is selected.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Framework;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.ChildDetails.DL;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Institution.DL;
using PrireRel.ObdeRa.Class.DL;
using PrireRel.ObdeRa.Relation.DL;
using PrireRel.Data.Filters;
using System.Collections;
using System.Web;
using Application = System.Windows.Forms.Application;
using static System.ComponentModel.Design.ObjectSelectorEditor;
using Microsoft.VisualBasic.ApplicationServices;
using PrireRel.ObdeRa.Child.UI.EditChild;
using Microsoft.CSharp.RuntimeBinder;
using System.Security.Cryptography.X509Certificates;
using System.Security.Policy;
using CrystalDecisions.Shared;

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
    public partial class EditChildControl : System.Windows.Forms.UserControl
    {

        /// <summary>
        /// Neither child nor childDetails is checked for null, so callers must pass both loaded
        /// objects. isObservation is not read in the body and is only forwarded to
        /// ConfigureArchivedGUI at the end.
        /// </summary>
        internal void populateControl(ChildObject child, ChildDetailsObject childDetails, bool isObservation)
        {
            log.Debug("Populating controls...");



            // The CPR number is passed through Formatter.MassageCPRString before display, while
            // the other personal fields below are copied as they are.
            this.textBoxCPRNo.Text = Formatter.MassageCPRString(child.Cpr);
            this.textBoxFirstName.Text = child.FirstName;
            this.textBoxLastName.Text = child.LastName;
            this.textBoxAddress.Text = child.primaryAddress;
            // A protected address is drawn in the shared orange color and otherwise reset to
            // black, so reusing the form for another child never keeps the previous child's
            // highlight.
            if (child.AddressProtection)
                this.textBoxAddress.ForeColor = PrireRel.ObdeRa.Controls.Colors.SundOrange;
            else
                this.textBoxAddress.ForeColor = Color.Black;

            this.textBoxTelephone.Text = child.PrimaryPhone;
            // The phone number gets the same orange-or-black rule, driven by IsPhoneNumberSecret.
            if (child.IsPhoneNumberSecret)
                this.textBoxTelephone.ForeColor = PrireRel.ObdeRa.Controls.Colors.SundOrange;
            else
                this.textBoxTelephone.ForeColor = Color.Black;

            this.textBox1.Text = child.calledName;
            this.textBoxEmail.Text = child.PrimaryEmail;
            // A null zip is shown as empty text, which avoids calling ToString on null.
            if (child.primaryZipCode == null)
            {
                this.textBoxZip.Text = "";
            }
            else
            {
                this.textBoxZip.Text = child.primaryZipCode.ToString();
            }

            //MaritalStatus stuff
            if (child.Status == null)
            {
                // With no stored status, index 0 selects the combo's default item. A stored status
                // is matched by its string form against the combo's values.
                this.comboBoxStatusPrimary.SelectedIndex = 0;
            }
            else
            {
                //make sure combobox-index is updated (since comboBoxes have a default item (will be overwritten)
                this.comboBoxStatusPrimary.SelectedValue = child.Status.ToString();
            }

            /*  MaritalStatusSecondary */
            if (child.StatusSecondary == null)
            {
                // The secondary status follows the same null-to-index-0 rule as the primary one.
                this.comboBoxStatusSecondary.SelectedIndex = 0;
            }
            else
            {
                //make sure combobox-index is updated (since comboBoxes have a default item (will be overwritten)
                this.comboBoxStatusSecondary.SelectedValue = child.StatusSecondary.ToString();
            }


            log.Debug("Housing");
            // These CheckBoxYesNo controls take their stored value through Value, while the
            // family-detail controls further down are set through NullableValue.
            this.CheckBoxYesNoHealthIssuesInHousing.Value = childDetails.HealthRiskInHousing;
            this.textBoxHealthIssuesInHousing.Text = childDetails.HealthRiskInHousingNote;


            log.Debug("Ethnicity");
            this.textBoxLanguageSpoken.Text = childDetails.PrimaryLanguage;
            this.CheckBoxYesNoIntepreterRequired.Value = childDetails.IntepreterRequired;

            // Fertility
            log.Debug("Fertility");
            this.CheckBoxYesNoProblemsDuringPregnancy.Value = childDetails.PregnancyProblems;
            this.CheckBoxYesNoFertilityTreatment.Value = childDetails.FertilityTreatment;

            /* FosterChild Checkboxes */
            checkBoxFosterChild.Checked = childDetails.FosterChild != null && (bool)childDetails.FosterChild;
            // As with FosterChild just before it, a nullable flag checks the box only when it
            // holds true. Null and false both leave it unchecked, and the same pattern recurs for
            // the other nullable check boxes below.
            checkBoxAdopted.Checked = childDetails.AdoptedChild != null && (bool)childDetails.AdoptedChild;
            // Family category uses the same rule as the status combos: its string form when
            // present, the default item at index 0 when null.
            if (child.FamilyCategory != null)
            {
                //make sure combobox-index is updated (since comboBoxes have a default item (will be overwritten)
                this.comboBoxFamilyCategory.SelectedValue = child.FamilyCategory.Value.ToString();
            }
            else
            {
                this.comboBoxFamilyCategory.SelectedIndex = 0;
            }
            // Lookup combos get the "-1" value when nothing is stored. AdoptedFrom is a string, so
            // an empty string is treated the same as null.
            comboBoxAdoptionCountry.SelectedValue = String.IsNullOrEmpty(childDetails.AdoptedFrom) ? "-1" : childDetails.AdoptedFrom.ToString();
            // Interpreter-required-from and native language are nullable numbers, and their string
            // form must match a value in the combo's list.
            comboBoxIntepreterRequiredFrom.SelectedValue = childDetails.IntepreterRequiredFrom == null ? "-1" : childDetails.IntepreterRequiredFrom.Value.ToString();
            comboBoxNativeLanguage.SelectedValue = childDetails.NativeLanguage != null ? childDetails.NativeLanguage.Value.ToString() : "-1";
            // The adoption age is split into years and months boxes, and each one is empty when
            // its value is null.
            textBoxAdoptionAgeYrs.Text = childDetails.AdoptedAgeYears == null ? "" : childDetails.AdoptedAgeYears.Value.ToString();
            textBoxAdoptionAgeMonths.Text = childDetails.AdoptedAgeMonths == null ? "" : childDetails.AdoptedAgeMonths.ToString();
            // MultipleBirth is an integer, and only the value 1 checks the box. For example, 1
            // gives checked, while null, 0 or 2 give unchecked.
            checkBoxMultipleBirth.Checked = childDetails.MultipleBirth != null && (int)childDetails.MultipleBirth == 1;

            /* Is archived or live? */
            if (child.Archived)
            {
                // Archived state is shown through a pair of boxes: checkBoxArchived is set when
                // Archived is true, checkBoxNotArchived otherwise. Active and passive below use
                // the same pairing.
                this.checkBoxArchived.Checked = true;
            }
            else
            {
                this.checkBoxNotArchived.Checked = true;
            }

            checkBoxIsManualEditingAllowed.Checked = childDetails.IsManualEditingAllowed != null && (bool)childDetails.IsManualEditingAllowed;

            /* Permission to forward YES/NO */
            CheckBoxYesNoPermissionToForward.Value = childDetails.PermissionToForwardToOtherMunicipal;

            /* Active / Passive */
            if (child.Passive)
                this.checkBoxPassive.Checked = true;
            else
                this.checkBoxActive.Checked = true;

            /* combobox ForwardMunicipal */
            comboBoxForwardMunicipal.SelectedValue = childDetails.PermissionToFowardToMunicipal == null ? "-1" : childDetails.PermissionToFowardToMunicipal.Value.ToString();

            // These four boxes mirror flags on the child object. IsPhoneNumberSecret and
            // AddressProtection are the same flags that chose the text colors near the top.
            checkBoxIsPhoneNumberProtected.Checked = child.IsPhoneNumberSecret;
            checkBoxProtectedAddress.Checked = child.AddressProtection;
            checkBoxIsDKALSMSSubscriber.Checked = child.HasNemSMS;
            checkBoxIsDKALMailSubscriber.Checked = child.HasDigitalPost;


            checkBoxLockRecipients.Checked = childDetails.LockRecipients != null && (bool)childDetails.LockRecipients;

            /* combobox - NemSmsRecipient */
            if (!string.IsNullOrEmpty(childDetails.NotificationRecipient))
            {
                // A recipient is selected only when the combo already offers that value. Otherwise
                // the value is logged as a warning and the combo keeps whatever selection it had,
                // so populating does not stop on a recipient the list lacks.
                if (comboBoxNotificationRecipient.ContainsValue(childDetails.NotificationRecipient))
                {
                    this.comboBoxNotificationRecipient.SelectedValue = childDetails.NotificationRecipient;
                }
                else
                    log.Warn("unable to select NotificationRecipient " + childDetails.NotificationRecipient + " in combobox1, as element is not an option.. entity does not have HasNemSMS = true.");
            }

            // The two remaining recipient combos follow the same check-then-select rule, each with
            // its own warning. A null or empty recipient skips the combo entirely.
            if (!string.IsNullOrEmpty(childDetails.PrimaryDKALRecipient))
            {
                if (comboBoxPrimaryDKALRecipient.ContainsValue(childDetails.PrimaryDKALRecipient))
                {
                    this.comboBoxPrimaryDKALRecipient.SelectedValue = childDetails.PrimaryDKALRecipient;
                }
                else
                    log.Warn("unable to select PrimaryDKALRecipient " + childDetails.PrimaryDKALRecipient + " in combobox2, as element is not an option.. entity does not have HasNemSMS = true.");
            }

            if (!string.IsNullOrEmpty(childDetails.SecondaryDKALRecipient))
            {
                if (comboBoxSecondaryDKALRecipient.ContainsValue(childDetails.SecondaryDKALRecipient))
                {
                    this.comboBoxSecondaryDKALRecipient.SelectedValue = childDetails.SecondaryDKALRecipient;
                }
                else
                    log.Warn("unable to select SecondaryDKALRecipient " + childDetails.SecondaryDKALRecipient + " in combobox3, as element is not an option.. entity does not have HasNemSMS = true.");
            }


            /* combobox health care person */
            if (child.HealthcarePerson == null)
            {
                // Index 0 is the combo's default item, used when no person is stored.
                comboBoxHealthcarePerson.SelectedIndex = 0;
            }
            else
            {
                // Stored person ids are nullable numbers, converted to their string form to match
                // the combo's values.
                comboBoxHealthcarePerson.SelectedValue = child.HealthcarePerson.Value.ToString();
            }


            /* combobox Secondary health care person */
            if (child.SecondaryHealthcarePerson == null)
            {
                // Selects the default item, as for the primary health care person.
                comboBoxSecondaryHealthcarePerson.SelectedIndex = 0;
            }
            else
            {
                comboBoxSecondaryHealthcarePerson.SelectedValue = child.SecondaryHealthcarePerson.Value.ToString();
            }


            /* comboBoxAssocPhysician */
            if (child.Doctor == null)
            {
                // Selects the default item, as for the primary health care person.
                comboBoxAssocPhysician.SelectedIndex = 0;
            }
            else
            {
                comboBoxAssocPhysician.SelectedValue = child.Doctor.Value.ToString();
            }


            /* comboBoxPhysioTherapist */
            if (child.Physiotherapist == null)
            {
                // Selects the default item, as for the primary health care person.
                comboBoxPhysioTherapist.SelectedIndex = 0;
            }
            else
            {
                // All four staff combos use the null-to-index-0 rule, unlike the local area and
                // district combos below, which use "-1".
                comboBoxPhysioTherapist.SelectedValue = child.Physiotherapist.Value.ToString();
            }


            //distriktet for barnet
            checkBoxDistrictLocked.Checked = childDetails.IsLocalAreaLocked != null && (bool)childDetails.IsLocalAreaLocked;
            checkBoxOpenHouse.Checked = childDetails.ParticipatedInOpenday != null && (bool)childDetails.ParticipatedInOpenday;
            // Local area falls back to "-1" when null and is otherwise converted directly with
            // ToString.
            if (child.localArea == null)
            {
                comboBoxLocalArea.SelectedValue = "-1";
            }
            else
            {
                comboBoxLocalArea.SelectedValue = child.localArea.ToString();
            }
            // District is unwrapped with .Value before conversion and uses the same "-1" fallback.
            comboBoxDistrict.SelectedValue = child.District == null ? "-1" : child.District.Value.ToString();



            // Load institution and class
            ArrayList institutionsRelatedToChild = DataManagerFactory.entityRelationDataManager.GetDataList(new SingleFieldFilter("slaveId", childDetails.childId)).ToArrayList();
            // Relations are fetched with the child's id as slaveId, so each master is an entity
            // the child is attached to. Both name labels are cleared first, so a child with no
            // such relation shows nothing instead of names from an earlier populate.
            labelInstitutionName.Text = "";
            labelSchoolName.Text = "";
            // Each matching relation overwrites the labels, so when several exist, the last
            // institution and the last class in the list are the ones shown. Relations of any
            // other master type are ignored.
            foreach (EntityRelationObject relation in institutionsRelatedToChild)
            {
                if (relation.MasterType == PrireRel.Interfaces.EntityType.InstitutionType)
                {
                    // If GetObjectByID returns null for the institution, the labels are left as
                    // they are.
                    InstitutionObject i = (InstitutionObject)DataManagerFactory.institutionDataManager.GetObjectByID(relation.MasterId.ToString());
                    if (i != null)
                    {
                        labelInstitutionName.Text = i.Name;

                        // The institution type is shown as display text from the institutionType
                        // keyword. If that keyword cannot be found, the type label is not changed.
                        PrireRel.General.Keyword k = DataManagerFactory.keywordManager.GetKeyword("institutionType");
                        if (k != null)
                        {
                            labelInstitutionType.Text = k.GetItemText(i.InstitutionType.ToString());
                        }

                    }

                }
                else if (relation.MasterType == PrireRel.Interfaces.EntityType.ClassType)
                {
                    ClassObject cl = (ClassObject)DataManagerFactory.classDataManager.GetObjectByID(relation.MasterId.ToString());
                    if (cl != null)
                    {
                        // The school label joins School and ClassIdentifier with one space, so
                        // "North" and "3A" show as "North 3A".
                        labelSchoolName.Text = cl.School + " " + cl.ClassIdentifier;
                        // A ClassLevel of -10 switches the label to the SchoolClass text stored on
                        // childDetails. Any other level is shown as its number, for example 4
                        // shows "4".
                        labelClassLevel.Text = cl.ClassLevel == -10 ? childDetails.SchoolClass : cl.ClassLevel.ToString();
                        labelClassTrack.Text = cl.ClassBranch.ToString();
                    }
                }
            }

            comboBoxHomeCounty.SelectedValue = childDetails.HomeCountyCode == null ? "-1" : childDetails.HomeCountyCode.Value.ToString();

            this.checkBoxInDayCare.Checked = childDetails.InDaycare != null && (bool)childDetails.InDaycare;

            // Day-care start month and year go into separate boxes, and each is empty when null.
            if (childDetails.InDayCareStartMonth == null)
            {
                this.textBoxInDayCareStartMonth.Text = "";
            }
            else
            {
                this.textBoxInDayCareStartMonth.Text = childDetails.InDayCareStartMonth.Value.ToString();
            }

            if (childDetails.InDayCareStartYear == null)
            {
                this.textBoxInDayCareStartYear.Text = "";
            }
            else
            {
                this.textBoxInDayCareStartYear.Text = childDetails.InDayCareStartYear.Value.ToString();
            }

            this.textBoxInstitutionName.Text = childDetails.InstitutionName;

            // Choice4 is the only day-care choice that shows the OtherDayCare text. With any other
            // choice the box is emptied.
            choiceDayCareOffer.Value = childDetails.DaycareType;
            if (this.choiceDayCareOffer.Choice4)
            {
                this.textBoxOtherDayCare.Text = childDetails.OtherDayCare;

            }
            else
            {
                this.textBoxOtherDayCare.Text = "";
            }

            this.CheckBoxYesNoAttendAfterSchoolClub.NullableValue = childDetails.AttendAfterSchoolClub;

            // The club name is shown only when the nullable answer casts to choices.yes. A null
            // answer or any other value empties the name box.
            if (childDetails.AttendAfterSchoolClub != null && (choices)childDetails.AttendAfterSchoolClub == choices.yes)
            {
                this.textBoxAfterSchoolClubName.Text = childDetails.AfterSchoolClubName;
            }
            else
            {
                this.textBoxAfterSchoolClubName.Text = "";
            }

            this.textBoxPhysician.Text = childDetails.PartnerPhysician;
            this.textBoxCaseWorkerName.Text = childDetails.PartnerCaseWorker;
            this.textBoxIntepreterName.Text = childDetails.PartnerInterpreter;
            this.textBoxOtherPartner1.Text = childDetails.PartnerOther1;
            this.textBoxOtherPartner2.Text = childDetails.PartnerOther2;
            this.textBoxOtherPartner3.Text = childDetails.PartnerOther3;

            // Runs after choiceDayCareOffer and textBoxOtherDayCare are set, so the box's enabled
            // state matches the loaded choice. Calling it earlier would use the previous child's
            // choice and could clear text that was then written back.
            toggleOtherDayCare();


            // Risk factors - Passive Smoking
            this.choiceExposedSecondHandSmokingZero.Value = childDetails.RiskFactorPassiveSmokingZero;
            this.choiceExposedSecondHandSmokingFive.Value = childDetails.RiskFactorPassiveSmokingFive;
            this.choiceExposedSecondHandSmokingPreSchool.Value = childDetails.RiskFactorPassiveSmokingPreSchool;
            this.choiceExposedSecondHandSmokingPostSchool.Value = childDetails.RiskFactorPassiveSmokingPostSchool;

            // Risk Factors - Alcohol Abuse Mother
            this.choiceAlchoholAbuseMotherZero.Value = childDetails.RiskFactorAlcoholAbuseMotherZero;
            // Each risk factor is stored per age stage. The alcohol and other-abuse groups have
            // only the Zero, Five and PreSchool stages, while passive smoking also has PostSchool.
            this.choiceAlchoholAbuseMotherFive.Value = childDetails.RiskFactorAlcoholAbuseMotherFive;
            this.choiceAlchoholAbuseMotherPreSchool.Value = childDetails.RiskFactorAlcoholAbuseMotherPreSchool;

            // Risk Factors - Alcohol Abuse Father
            this.choiceAlchoholAbuseFatherZero.Value = childDetails.RiskFactorAlcoholAbuseFatherZero;
            this.choiceAlchoholAbuseFatherFive.Value = childDetails.RiskFactorAlcoholAbuseFatherFive;
            this.choiceAlchoholAbuseFatherPreSchool.Value = childDetails.RiskFactorAlcoholAbuseFatherPreSchool;

            // Risk Factors - Other Abuse Mother
            this.choiceOtherAbuseMotherZero.Value = childDetails.RiskFactorOtherAbuseMotherZero;
            this.choiceOtherAbuseMotherFive.Value = childDetails.RiskFactorOtherAbuseMotherFive;
            this.choiceOtherAbuseMotherPreSchool.Value = childDetails.RiskFactorOtherAbuseMotherPreSchool;

            // Risk Factors - Other Abuse Father
            this.choiceOtherAbuseFatherZero.Value = childDetails.RiskFactorOtherAbuseFatherZero;
            this.choiceOtherAbuseFatherFive.Value = childDetails.RiskFactorOtherAbuseFatherFive;
            this.choiceOtherAbuseFatherPreSchool.Value = childDetails.RiskFactorOtherAbuseFatherPreSchool;

            // Details about the family - living with both parents
            this.CheckBoxYesNoLivingWithBothParentsZero.NullableValue = childDetails.LivingWithBothParentsZero;
            // Family-detail answers are assigned through NullableValue rather than Value, with one
            // control per age stage.
            this.CheckBoxYesNoLivingWithBothParentsFive.NullableValue = childDetails.LivingWithBothParentsFive;
            this.CheckBoxYesNoLivingWithBothParentsPreSchool.NullableValue = childDetails.LivingWithBothParentsPreSchool;
            this.CheckBoxYesNoLivingWithBothParentsPostSchool.NullableValue = childDetails.LivingWithBothParentsPostSchool;

            // Details about the family - living with father
            this.CheckBoxLivingWithFatherZero.NullableValue = childDetails.LivingWithFatherZero;
            this.CheckBoxLivingWithFatherFive.NullableValue = childDetails.LivingWithFatherFive;
            this.CheckBoxLivingWithFatherPreSchool.NullableValue = childDetails.LivingWithFatherPreSchool;
            this.CheckBoxLivingWithFatherPostSchool.NullableValue = childDetails.LivingWithFatherPostSchool;

            // Details about the family - living with mother                                          
            this.CheckBoxLivingWithMotherZero.NullableValue = childDetails.LivingWithMotherZero;
            this.CheckBoxLivingWithMotherFive.NullableValue = childDetails.LivingWithMotherFive;
            this.CheckBoxLivingWithMotherPreSchool.NullableValue = childDetails.LivingWithMotherPreSchool;
            this.CheckBoxLivingWithMotherPostSchool.NullableValue = childDetails.LivingWithMotherPostSchool;

            // Details about the family - children of different marriages
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero.NullableValue = childDetails.ChildOfDifferentMarriageZero;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive.NullableValue = childDetails.ChildOfDifferentMarriageFive;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool.NullableValue = childDetails.ChildOfDifferentMarriagePreSchool;
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool.NullableValue = childDetails.ChildOfDifferentMarriagePostSchool;

            // Details about the family - living with both parents part time 
            this.CheckBoxLivesWithBothPartTimeZero.NullableValue = childDetails.LivingWithBothParentsPartTimeZero;
            this.CheckBoxLivesWithBothPartTimeFive.NullableValue = childDetails.LivingWithBothParentsPartTimeFive;
            this.CheckBoxLivesWithBothPartTimePreSchool.NullableValue = childDetails.LivingWithBothParentsPartTimePreSchool;
            this.CheckBoxLivesWithBothPartTimePostSchool.NullableValue = childDetails.LivingWithBothParentsPartTimePostSchool;

            // Details about the family - living with others
            this.CheckBoxLivesWithOthersZero.NullableValue = childDetails.LivingWithOthersZero;
            this.CheckBoxLivesWithOthersFive.NullableValue = childDetails.LivingWithOthersFive;
            this.CheckBoxLivesWithOthersPreSchool.NullableValue = childDetails.LivingWithOthersPreSchool;
            this.CheckBoxLivesWithOthersPostSchool.NullableValue = childDetails.LivingWithOthersPostSchool;
            // Each living-with-others stage also has a description text box beside its yes/no
            // control.
            this.textBoxLivesWithOthersTextZero.Text = childDetails.LivingWithOthersDescriptionZero;
            this.textBoxLivesWithOthersTextFive.Text = childDetails.LivingWithOthersDescriptionFive;
            this.textBoxLivesWithOthersTextPreSchool.Text = childDetails.LivingWithOthersDescriptionPreSchool;
            this.textBoxLivesWithOthersTextPostSchool.Text = childDetails.LivingWithOthersDescriptionPostSchool;


            // Details about the family - authority
            this.choiceAuthorityZero.Value = null;
            // Two nullable flags per stage are folded into one three-way choice: both true gives
            // Choice3, mother only gives Choice1, and father only gives Choice2. The comparison
            // with true treats null as false, and if neither flag is true, the Value = null reset
            // leaves no choice selected.
            if (childDetails.AuthorityFatherZero == true && childDetails.AuthorityMotherZero == true)
                this.choiceAuthorityZero.Choice3 = true;
            else if (childDetails.AuthorityMotherZero == true)
                this.choiceAuthorityZero.Choice1 = true;
            else if (childDetails.AuthorityFatherZero == true)
                this.choiceAuthorityZero.Choice2 = true;

            // The other three stages repeat the same mapping; for example, father true with mother
            // null gives Choice2.
            this.choiceAuthorityFive.Value = null;
            if (childDetails.AuthorityFatherFive == true && childDetails.AuthorityMotherFive == true)
                this.choiceAuthorityFive.Choice3 = true;
            else if (childDetails.AuthorityMotherFive == true)
                this.choiceAuthorityFive.Choice1 = true;
            else if (childDetails.AuthorityFatherFive == true)
                this.choiceAuthorityFive.Choice2 = true;

            this.choiceAuthorityPreSchool.Value = null;
            if (childDetails.AuthorityFatherPreSchool == true && childDetails.AuthorityMotherPreSchool == true)
                this.choiceAuthorityPreSchool.Choice3 = true;
            else if (childDetails.AuthorityMotherPreSchool == true)
                this.choiceAuthorityPreSchool.Choice1 = true;
            else if (childDetails.AuthorityFatherPreSchool == true)
                this.choiceAuthorityPreSchool.Choice2 = true;

            this.choiceAuthorityPostSchool.Value = null;
            if (childDetails.AuthorityFatherPostSchool == true && childDetails.AuthorityMotherPostSchool == true)
                this.choiceAuthorityPostSchool.Choice3 = true;
            else if (childDetails.AuthorityMotherPostSchool == true)
                this.choiceAuthorityPostSchool.Choice1 = true;
            else if (childDetails.AuthorityFatherPostSchool == true)
                this.choiceAuthorityPostSchool.Choice2 = true;


            this.textBoxSecondaryAddress.Text = childDetails.SecondaryAddress;
            // The secondary zip is shown as empty text when null, like the primary zip.
            this.textBoxSecondaryZipCode.Text = childDetails.SecondaryZipCode == null ? "" : childDetails.SecondaryZipCode.ToString();



            // Details about the family - network
            this.choiceNetworkZero.Value = childDetails.NetworkZero;
            this.choiceNetworkFive.Value = childDetails.NetworkFive;
            this.choiceNetworkPreSchool.Value = childDetails.NetworkPreSchool;
            this.choiceNetworkPostSchool.Value = childDetails.NetworkPostSchool;



            // Parenthood
            log.Debug("Parenthood");
            this.CheckBoxYesNoIssuesInParenthood.Value = childDetails.HasProblematicConditionsOfParenthood;
            this.textBoxIssuesWithParenthood.Text = childDetails.ProblematicConditionsOfParenthoodNote;
            // Child numbers and parental leave values are nullable numbers, shown as empty text
            // when null.
            this.textBoxMothersChildNo.Text = childDetails.MothersChildNo == null ? "" : childDetails.MothersChildNo.ToString();
            this.textBoxFathersChildNo.Text = childDetails.FathersChildNo == null ? "" : childDetails.FathersChildNo.ToString();
            this.textBoxMaternityLeaveMother.Text = childDetails.ParentalLeaveMother == null ? "" : (childDetails.ParentalLeaveMother.Value.ToString());
            this.textBoxMaternityLeaveFather.Text = childDetails.ParentalLeaveFather == null ? "" : (childDetails.ParentalLeaveFather.Value.ToString());

            // Employment status mother
            log.Debug("mother work status");
            this.CheckBoxYesNoEmploymentStatusMotherZero.Value = childDetails.EmploymentStatusMotherZero;
            this.CheckBoxYesNoEmploymentStatusMotherFive.Value = childDetails.EmploymentStatusMotherFive;
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool.Value = childDetails.EmploymentStatusMotherPreSchool;
            // The post-school stage for each parent is set on a CheckBoxYesNoDontKnow control, not
            // the CheckBoxYesNo controls used for the earlier stages.
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool.Value = childDetails.EmploymentStatusMotherPostSchool;

            log.Debug("father work status");
            this.CheckBoxYesNoEmploymentStatusFatherZero.Value = childDetails.EmploymentStatusFatherZero;
            this.CheckBoxYesNoEmploymentStatusFatherFive.Value = childDetails.EmploymentStatusFatherFive;
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool.Value = childDetails.EmploymentStatusFatherPreSchool;
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool.Value = childDetails.EmploymentStatusFatherPostSchool;





            // ConfigureArchivedGUI runs only after every control holds its loaded value, and it is
            // the only consumer of isObservation here.
            ConfigureArchivedGUI(child, childDetails, isObservation);

            // The yellow-note button color is refreshed last, from the same childDetails.
            updateYellowButtonColor(childDetails);

            log.Debug("Done Populating controls...");
        }



        /// <summary>
        /// Resolves the typed zip into a city name. The sender decides which label is written:
        /// textBoxSecondaryZipCode writes labelSecondaryCity, and any other sender writes
        /// labelCity.
        /// </summary>
        private void textBoxZip_TextChanged(object sender, EventArgs e)
        {
            // The direct cast means the handler must only receive TextBox senders; any other type
            // throws InvalidCastException.
            System.Windows.Forms.TextBox inZipCodeBox = (System.Windows.Forms.TextBox)sender;
            PrireRel.ObdeRa.Controls.Label cityLabel = null;

            if (inZipCodeBox == textBoxSecondaryZipCode)
            {
                cityLabel = labelSecondaryCity;
            }
            else
            {
                cityLabel = labelCity;
            }

            string zipID = inZipCodeBox.Text;

            //verifiy that zip is a intager (4 numbers)
            try
            {
                // int.Parse only checks that the text is numeric. Empty text or "12a4" throws
                // FormatException, and "99999999999" throws OverflowException; both clear the city
                // label and stop.
                int.Parse(zipID);
            }
            catch (Exception ex) when (ex is FormatException || ex is OverflowException)
            {
                cityLabel.Text = "";
                return;
            }

            // Exactly four characters are then required. "123" and "12345" parse but clear the
            // label, while "2100" goes on to the lookup.
            if (zipID.Length == 4)
            {
                DataList zipDataList = null;
                DataFilter filter = new SingleFieldFilter("zipId", zipID);
                // The zip data manager is queried with a zipId filter, and the matching object is
                // then taken from the result by the same key.
                zipDataList = DataManagerFactory.zipDataManager.GetDataList(filter);

                if (zipDataList.Count > 0)
                {
                    // If the list has rows but none is keyed by the typed zip, the label is
                    // cleared; otherwise the found object supplies City.
                    PrireRel.General.ZipObject z = (PrireRel.General.ZipObject)zipDataList.GetDataObjectByKey(zipID);
                    if (z != null)
                    {
                        cityLabel.Text = z.City;
                    }
                    else
                        cityLabel.Text = "";
                }
            }
            else
            {
                cityLabel.Text = "";
            }
        }

        /// <summary>
        /// Paints the yellow-note button yellow when childDetails has a YellowNote of length above
        /// zero. A null or zero-length note gives the shared light-green color.
        /// </summary>
        internal void updateYellowButtonColor(ChildDetailsObject childDetails)
        {
            if (childDetails.YellowNote != null && childDetails.YellowNote.Length > 0)
            {
                this.buttonYellowNote.BackColor = Color.Yellow;
            }
            else
            {
                this.buttonYellowNote.BackColor = PrireRel.ObdeRa.Controls.Colors.SundLightGreen;
            }
        }


        /// <summary>
        /// Keeps textBoxOtherDayCare editable only while Choice4 is selected. With any other
        /// choice, the box is disabled and its text cleared, so stale free text is not kept once
        /// another offer is chosen.
        /// </summary>
        private void toggleOtherDayCare()
        {
            if (this.choiceDayCareOffer.Choice4)
            {
                this.textBoxOtherDayCare.Enabled = true;
            }
            else
            {
                this.textBoxOtherDayCare.Enabled = false;
                // Because of this clearing, text loaded in populateControl survives only when
                // Choice4 is set.
                this.textBoxOtherDayCare.Text = "";
            }
        }
    }
}
