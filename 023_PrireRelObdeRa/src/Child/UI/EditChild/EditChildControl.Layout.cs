/*
 * Creates the child record's nested tab pages and group boxes, and registers input fields with a
 * validator and a change watcher.
 */
#region Using

using System.Collections.Generic;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using log4net;

#endregion

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
    public partial class EditChildControl : UserControl
    {
        /// <summary>
        /// The calls to InitializeComponentPart2 through InitializeComponentPart6 continue this
        /// setup, in that order.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            this.labelSubtitle = new System.Windows.Forms.Label();
            this.tabPageMasterRecord = new System.Windows.Forms.TabPage();
            this.tabPageActivities = new System.Windows.Forms.TabPage();
            this.tabControlChild = new PrireRel.ObdeRa.Controls.TabControl();
            this.tabControlLow = new PrireRel.ObdeRa.Controls.TabControl();
            this.tabPageFamilyInformation = new System.Windows.Forms.TabPage();
            this.groupBoxFamilyInformation = new PrireRel.ObdeRa.Controls.GroupBox();
            this.label38 = new PrireRel.ObdeRa.Controls.Label();
            this.label37 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxMaternityLeaveFather = new PrireRel.ObdeRa.Controls.TextBox();
            this.label39 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxMaternityLeaveMother = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.comboBoxFamilyCategory = new PrireRel.ObdeRa.Controls.ComboBox();
            this.labelCategory = new PrireRel.ObdeRa.Controls.Label();
            this.label32 = new PrireRel.ObdeRa.Controls.Label();
            this.label33 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxMultipleBirth = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxFathersChildNo = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxMothersChildNo = new PrireRel.ObdeRa.Controls.TextBox();
            this.groupBoxFamilyInformationFamilyStatus = new PrireRel.ObdeRa.Controls.GroupBox();
            this.choiceAuthorityPostSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAuthorityPreSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAuthorityFive = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAuthorityZero = new PrireRel.ObdeRa.Controls.Choice();
            this.CheckBoxYesNoLivingWithBothParentsFive = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.textBoxLivesWithOthersTextPostSchool = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxLivesWithOthersTextPreSchool = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxLivesWithOthersTextFive = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxLivesWithOthersTextZero = new PrireRel.ObdeRa.Controls.TextBox();
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoChildrenOfDifferentMarriagesFive = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivesWithOthersPostSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivesWithOthersPreSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivesWithOthersFive = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivesWithOthersZero = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivesWithBothPartTimePostSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivesWithBothPartTimePreSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivesWithBothPartTimeFive = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivesWithBothPartTimeZero = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivingWithFatherPostSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivingWithFatherPreSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivingWithFatherFive = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivingWithFatherZero = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoLivingWithBothParentsZero = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivingWithMotherPostSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivingWithMotherPreSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivingWithMotherFive = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxLivingWithMotherZero = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoLivingWithBothParentsPostSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoLivingWithBothParentsPreSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label18 = new PrireRel.ObdeRa.Controls.Label();
            this.label19 = new PrireRel.ObdeRa.Controls.Label();
            this.label20 = new PrireRel.ObdeRa.Controls.Label();
            this.label21 = new PrireRel.ObdeRa.Controls.Label();
            this.label22 = new PrireRel.ObdeRa.Controls.Label();
            this.label23 = new PrireRel.ObdeRa.Controls.Label();
            this.label25 = new PrireRel.ObdeRa.Controls.Label();
            this.label27 = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxYesNoChildrenOfDifferentMarriagesZero = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label77 = new PrireRel.ObdeRa.Controls.Label();
            this.label28 = new PrireRel.ObdeRa.Controls.Label();
            this.label29 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxFamilyInformationLanguage = new PrireRel.ObdeRa.Controls.GroupBox();
            this.comboBoxNativeLanguage = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label45 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxIntepreterRequiredFrom = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label46 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxLanguageSpoken = new PrireRel.ObdeRa.Controls.TextBox();
            this.CheckBoxYesNoIntepreterRequired = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label47 = new PrireRel.ObdeRa.Controls.Label();
            this.label48 = new PrireRel.ObdeRa.Controls.Label();
            this.label49 = new PrireRel.ObdeRa.Controls.Label();
            this.tabPageSpecialInformation = new System.Windows.Forms.TabPage();
            this.groupBoxFamilyInformationOccupation = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNoDontKnow();
            this.CheckBoxYesNoEmploymentStatusFatherPreSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoEmploymentStatusFatherFive = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoEmploymentStatusFatherZero = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNoDontKnow();
            this.CheckBoxYesNoEmploymentStatusMotherPreSchool = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoEmploymentStatusMotherFive = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoEmploymentStatusMotherZero = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label17 = new PrireRel.ObdeRa.Controls.Label();
            this.label14 = new PrireRel.ObdeRa.Controls.Label();
            this.label13 = new PrireRel.ObdeRa.Controls.Label();
            this.label12 = new PrireRel.ObdeRa.Controls.Label();
            this.label16 = new PrireRel.ObdeRa.Controls.Label();
            this.label15 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxSpecialInformationFertility = new PrireRel.ObdeRa.Controls.GroupBox();
            this.textBoxAdoptionAgeMonths = new PrireRel.ObdeRa.Controls.TextBox();
            this.comboBoxAdoptionCountry = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label34 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxAdoptionAgeYrs = new PrireRel.ObdeRa.Controls.TextBox();
            this.label40 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxAdopted = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFosterChild = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label41 = new PrireRel.ObdeRa.Controls.Label();
            this.label42 = new PrireRel.ObdeRa.Controls.Label();
            this.label43 = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxYesNoFertilityTreatment = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.CheckBoxYesNoProblemsDuringPregnancy = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label44 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxSpecialInformationParents = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxYesNoIssuesInParenthood = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.textBoxIssuesWithParenthood = new PrireRel.ObdeRa.Controls.TextBox();
            this.label36 = new PrireRel.ObdeRa.Controls.Label();
            this.label35 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxSpecialInformationNetwork = new PrireRel.ObdeRa.Controls.GroupBox();
            this.choiceNetworkPostSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceNetworkPreSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceNetworkFive = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceNetworkZero = new PrireRel.ObdeRa.Controls.Choice();
            this.label71 = new PrireRel.ObdeRa.Controls.Label();
            this.label72 = new PrireRel.ObdeRa.Controls.Label();
            this.label74 = new PrireRel.ObdeRa.Controls.Label();
            this.label75 = new PrireRel.ObdeRa.Controls.Label();
            this.tabPageRisks = new System.Windows.Forms.TabPage();
            this.groupBoxHome = new PrireRel.ObdeRa.Controls.GroupBox();
            this.label113 = new PrireRel.ObdeRa.Controls.Label();
            this.label114 = new PrireRel.ObdeRa.Controls.Label();
            this.label115 = new PrireRel.ObdeRa.Controls.Label();
            this.label116 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxHealthIssuesInHousing = new PrireRel.ObdeRa.Controls.TextBox();
            this.label30 = new PrireRel.ObdeRa.Controls.Label();
            this.CheckBoxYesNoHealthIssuesInHousing = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label31 = new PrireRel.ObdeRa.Controls.Label();
            this.label92 = new PrireRel.ObdeRa.Controls.Label();
            this.choiceExposedSecondHandSmokingZero = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceExposedSecondHandSmokingFive = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceExposedSecondHandSmokingPreSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceExposedSecondHandSmokingPostSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.groupBoxRiskFactors = new PrireRel.ObdeRa.Controls.GroupBox();
            this.choiceOtherAbuseFatherPreSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceOtherAbuseFatherFive = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceOtherAbuseFatherZero = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceOtherAbuseMotherPreSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceOtherAbuseMotherFive = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceOtherAbuseMotherZero = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAlchoholAbuseFatherPreSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAlchoholAbuseFatherFive = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAlchoholAbuseFatherZero = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAlchoholAbuseMotherPreSchool = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAlchoholAbuseMotherFive = new PrireRel.ObdeRa.Controls.Choice();
            this.choiceAlchoholAbuseMotherZero = new PrireRel.ObdeRa.Controls.Choice();
            this.label103 = new PrireRel.ObdeRa.Controls.Label();
            this.label104 = new PrireRel.ObdeRa.Controls.Label();
            this.label105 = new PrireRel.ObdeRa.Controls.Label();
            this.label95 = new PrireRel.ObdeRa.Controls.Label();
            this.label90 = new PrireRel.ObdeRa.Controls.Label();
            this.label106 = new PrireRel.ObdeRa.Controls.Label();
            this.label91 = new PrireRel.ObdeRa.Controls.Label();
            this.tabPageBelongs = new System.Windows.Forms.TabPage();
            this.groupBoxSpareTimeCare = new PrireRel.ObdeRa.Controls.GroupBox();
            this.CheckBoxYesNoAttendAfterSchoolClub = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.textBoxAfterSchoolClubName = new PrireRel.ObdeRa.Controls.TextBox();
            this.label107 = new PrireRel.ObdeRa.Controls.Label();
            this.label96 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxSchool = new PrireRel.ObdeRa.Controls.GroupBox();
            this.labelSchoolName = new PrireRel.ObdeRa.Controls.Label();
            this.label58 = new PrireRel.ObdeRa.Controls.Label();
            this.labelClassLevel = new PrireRel.ObdeRa.Controls.Label();
            this.labelClassTrack = new PrireRel.ObdeRa.Controls.Label();
            this.label62 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxHomeCounty = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label63 = new PrireRel.ObdeRa.Controls.Label();
            this.label64 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxOtherPeople = new PrireRel.ObdeRa.Controls.GroupBox();
            this.textBoxOtherPartner3 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxOtherPartner2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxOtherPartner1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.label55 = new PrireRel.ObdeRa.Controls.Label();
            this.label56 = new PrireRel.ObdeRa.Controls.Label();
            this.label57 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxIntepreterName = new PrireRel.ObdeRa.Controls.TextBox();
            this.label61 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxCaseWorkerName = new PrireRel.ObdeRa.Controls.TextBox();
            this.label60 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxPhysician = new PrireRel.ObdeRa.Controls.TextBox();
            this.label59 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxInstitution = new PrireRel.ObdeRa.Controls.GroupBox();
            this.labelInstitutionName = new PrireRel.ObdeRa.Controls.Label();
            this.labelInstitutionType = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxOtherDayCare = new PrireRel.ObdeRa.Controls.TextBox();
            this.label66 = new PrireRel.ObdeRa.Controls.Label();
            this.label94 = new PrireRel.ObdeRa.Controls.Label();
            this.choiceDayCareOffer = new PrireRel.ObdeRa.Controls.Choice();
            this.label65 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxInstitutionName = new PrireRel.ObdeRa.Controls.TextBox();
            this.label93 = new PrireRel.ObdeRa.Controls.Label();
            this.label70 = new PrireRel.ObdeRa.Controls.Label();
            this.label67 = new PrireRel.ObdeRa.Controls.Label();
            this.label68 = new PrireRel.ObdeRa.Controls.Label();
            this.label69 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxInDayCareStartMonth = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxInDayCareStartYear = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxInDayCare = new PrireRel.ObdeRa.Controls.CheckBox();
            this.tabPageHealthcare = new System.Windows.Forms.TabPage();
            this.groupBox12 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panelAssociatedGroups = new System.Windows.Forms.Panel();
            this.groupBox11 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.comboBoxSecondaryHealthcarePerson = new PrireRel.ObdeRa.Controls.ComboBox();
            this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxOpenHouse = new PrireRel.ObdeRa.Controls.CheckBox();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.checkBoxDistrictLocked = new PrireRel.ObdeRa.Controls.CheckBox();
            this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxPhysioTherapist = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxAssocPhysician = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxHealthcarePerson = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label97 = new PrireRel.ObdeRa.Controls.Label();
            this.label98 = new PrireRel.ObdeRa.Controls.Label();
            this.label99 = new PrireRel.ObdeRa.Controls.Label();
            this.label100 = new PrireRel.ObdeRa.Controls.Label();
            this.label101 = new PrireRel.ObdeRa.Controls.Label();
            this.label76 = new PrireRel.ObdeRa.Controls.Label();
            this.tabPageAdministration = new System.Windows.Forms.TabPage();
            this.groupBoxAdministrationSecondaryAddress = new PrireRel.ObdeRa.Controls.GroupBox();
            this.textBoxSecondaryZipCode = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelSecondaryCity = new PrireRel.ObdeRa.Controls.Label();
            this.label26 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxSecondaryAddress = new PrireRel.ObdeRa.Controls.TextBox();
            this.label24 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxAdministrationDKAL = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxLockRecipients = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.labelSecondaryDKALRecipient = new PrireRel.ObdeRa.Controls.Label();
            this.labelPrimaryDKALRecipient = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxSecondaryDKALRecipient = new PrireRel.ObdeRa.Controls.ComboBox();
            this.checkBoxIsDKALSMSSubscriber = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxIsDKALMailSubscriber = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelNotificationRecipient = new PrireRel.ObdeRa.Controls.Label();
            this.labelSubscriptionStatus = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxPrimaryDKALRecipient = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxNotificationRecipient = new PrireRel.ObdeRa.Controls.ComboBox();
            this.groupBoxAdministrationPreferredTime = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxSunday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMonday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFriday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxWednesday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSaturday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxThursday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.comboBoxPreferredTime = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxPreferredTimeWeek = new PrireRel.ObdeRa.Controls.ComboBox();
            this.checkBoxTuesday = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label50 = new PrireRel.ObdeRa.Controls.Label();
            this.label51 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxAdministrationStatus = new PrireRel.ObdeRa.Controls.GroupBox();
            this.checkBoxProtectedAddress = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxIsPhoneNumberProtected = new PrireRel.ObdeRa.Controls.CheckBox();
            this.CheckBoxYesNoAllowJournal = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.label52 = new PrireRel.ObdeRa.Controls.Label();
            this.label53 = new PrireRel.ObdeRa.Controls.Label();
            this.label54 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxIsManualEditingAllowed = new PrireRel.ObdeRa.Controls.CheckBox();
            this.comboBoxForwardMunicipal = new PrireRel.ObdeRa.Controls.ComboBox();
            this.CheckBoxYesNoPermissionToForward = new PrireRel.ObdeRa.Controls.CheckBoxYesNo();
            this.checkBoxPassive = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxArchived = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxNotArchived = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxActive = new PrireRel.ObdeRa.Controls.CheckBox();
            this.tabPageConsent = new System.Windows.Forms.TabPage();
            this.tabPageContinuation = new System.Windows.Forms.TabPage();
            this.tabPageDocuments = new System.Windows.Forms.TabPage();
            this.tabPageMedComMessages = new System.Windows.Forms.TabPage();
            this.tabPageMessages = new System.Windows.Forms.TabPage();
            this.tabPageHistory = new System.Windows.Forms.TabPage();
            this.tabPageEvents = new System.Windows.Forms.TabPage();
            this.tabPageHealth = new System.Windows.Forms.TabPage();
            this.tabPageGrowth = new System.Windows.Forms.TabPage();
            this.tabPageDiet = new System.Windows.Forms.TabPage();
            this.tabPageInfants = new System.Windows.Forms.TabPage();
            this.tabPageADBBSchema = new System.Windows.Forms.TabPage();
            this.tabPagePUFSchema = new System.Windows.Forms.TabPage();
            this.tabPageNBOSchema = new System.Windows.Forms.TabPage();
            this.tabPageSchoolChildren = new System.Windows.Forms.TabPage();
            this.tabPageSightHearingSchema = new System.Windows.Forms.TabPage();
            this.tabPageEdoc = new System.Windows.Forms.TabPage();
            this.tabPageAcadre = new System.Windows.Forms.TabPage();
            this.tabPageSchoolHealth = new System.Windows.Forms.TabPage();
            this.tabPageBrainAndHeart = new System.Windows.Forms.TabPage();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.groupBoxRelations = new PrireRel.ObdeRa.Controls.GroupBox();
            this.panelRelations = new System.Windows.Forms.Panel();
            this.groupBox1 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxStatusSecondary = new PrireRel.ObdeRa.Controls.ComboBox();
            this.buttonYellowNote = new PrireRel.ObdeRa.Controls.Button();
            this.textBoxAge = new PrireRel.ObdeRa.Controls.Label();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.textBox1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxEmail = new PrireRel.ObdeRa.Controls.TextBox();
            this.label73 = new PrireRel.ObdeRa.Controls.Label();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxAddress = new PrireRel.ObdeRa.Controls.TextBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxTelephone = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxLastName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxFirstName = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxCPRNo = new PrireRel.ObdeRa.Controls.TextBox();
            this.label9 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxStatusPrimary = new PrireRel.ObdeRa.Controls.ComboBox();
            this.textBoxZip = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelCity = new PrireRel.ObdeRa.Controls.Label();
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.label7 = new PrireRel.ObdeRa.Controls.Label();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSendNemSMS = new PrireRel.ObdeRa.Controls.Button();
            this.labelChildIsArchived = new PrireRel.ObdeRa.Controls.Label();
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.tabControlChild.SuspendLayout();
            this.tabPageMasterRecord.SuspendLayout();
            this.tabControlLow.SuspendLayout();
            this.tabPageFamilyInformation.SuspendLayout();
            this.groupBoxFamilyInformation.SuspendLayout();
            this.groupBoxFamilyInformationFamilyStatus.SuspendLayout();
            this.groupBoxFamilyInformationLanguage.SuspendLayout();
            this.tabPageSpecialInformation.SuspendLayout();
            this.groupBoxFamilyInformationOccupation.SuspendLayout();
            this.groupBoxSpecialInformationFertility.SuspendLayout();
            this.groupBoxSpecialInformationParents.SuspendLayout();
            this.groupBoxSpecialInformationNetwork.SuspendLayout();
            this.tabPageRisks.SuspendLayout();
            this.groupBoxHome.SuspendLayout();
            this.groupBoxRiskFactors.SuspendLayout();
            this.tabPageBelongs.SuspendLayout();
            this.groupBoxSpareTimeCare.SuspendLayout();
            this.groupBoxSchool.SuspendLayout();
            this.groupBoxOtherPeople.SuspendLayout();
            this.groupBoxInstitution.SuspendLayout();
            this.tabPageHealthcare.SuspendLayout();
            this.groupBox12.SuspendLayout();
            this.groupBox11.SuspendLayout();
            this.tabPageAdministration.SuspendLayout();
            this.groupBoxAdministrationSecondaryAddress.SuspendLayout();
            this.groupBoxAdministrationDKAL.SuspendLayout();
            this.groupBoxAdministrationPreferredTime.SuspendLayout();
            this.groupBoxAdministrationStatus.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.groupBoxRelations.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // labelSubtitle
            // 
            this.labelSubtitle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(115)))), ((int)(((byte)(204)))), ((int)(((byte)(188)))));
            this.labelSubtitle.Dock = System.Windows.Forms.DockStyle.Top;
            this.labelSubtitle.Font = new System.Drawing.Font("Verdana", 8.25F, System.Drawing.FontStyle.Bold);
            this.labelSubtitle.ForeColor = System.Drawing.Color.White;
            this.labelSubtitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSubtitle.Location = new System.Drawing.Point(0, 0);
            this.labelSubtitle.Name = "labelSubtitle";
            this.labelSubtitle.Size = new System.Drawing.Size(872, 16);
            this.labelSubtitle.TabIndex = 4;
            this.labelSubtitle.Text = "BARN";
            // 
            // tabControlChild
            // 
            this.tabControlChild.AllowCloseTabs = false;
            this.tabControlChild.AllowTabReordering = false;
            this.tabControlChild.Controls.Add(this.tabPageMasterRecord);
            this.tabControlChild.Controls.Add(this.tabPageContinuation);
            this.tabControlChild.Controls.Add(this.tabPageHealth);
            this.tabControlChild.Controls.Add(this.tabPageGrowth);
            this.tabControlChild.Controls.Add(this.tabPageDiet);
            this.tabControlChild.Controls.Add(this.tabPageInfants);
            this.tabControlChild.Controls.Add(this.tabPageADBBSchema);
            this.tabControlChild.Controls.Add(this.tabPagePUFSchema);
            this.tabControlChild.Controls.Add(this.tabPageNBOSchema);
            this.tabControlChild.Controls.Add(this.tabPageSchoolChildren);
            this.tabControlChild.Controls.Add(this.tabPageSightHearingSchema);
            this.tabControlChild.Controls.Add(this.tabPageEdoc);
            this.tabControlChild.Controls.Add(this.tabPageAcadre);
            this.tabControlChild.Controls.Add(this.tabPageSchoolHealth);
            this.tabControlChild.Controls.Add(this.tabPageBrainAndHeart);
            this.tabControlChild.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControlChild.ItemSize = new System.Drawing.Size(73, 21);
            this.tabControlChild.Location = new System.Drawing.Point(0, 16);
            this.tabControlChild.Name = "tabControlChild";
            this.tabControlChild.SelectedIndex = 0;
            this.tabControlChild.Size = new System.Drawing.Size(872, 552);
            this.tabControlChild.SwitchPageViaKeyboard = true;
            this.tabControlChild.TabIndex = 9;
            // 
            // tabPageMasterRecord
            // 
            this.tabPageMasterRecord.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.tabPageMasterRecord.Controls.Add(this.buttonSendNemSMS);
            this.tabPageMasterRecord.Controls.Add(this.labelChildIsArchived);
            this.tabPageMasterRecord.Controls.Add(this.tabControlLow);
            this.tabPageMasterRecord.Controls.Add(this.panelTop);
            this.tabPageMasterRecord.Location = new System.Drawing.Point(4, 25);
            this.tabPageMasterRecord.Name = "tabPageMasterRecord";
            this.tabPageMasterRecord.Padding = new System.Windows.Forms.Padding(0, 16, 0, 0);
            this.tabPageMasterRecord.Size = new System.Drawing.Size(864, 523);
            this.tabPageMasterRecord.TabIndex = 0;
            this.tabPageMasterRecord.Text = "Stamkort";
            this.tabPageMasterRecord.UseVisualStyleBackColor = true;
            // 
            // buttonSendNemSMS
            // 
            this.buttonSendNemSMS.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSendNemSMS.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSendNemSMS.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSendNemSMS.Location = new System.Drawing.Point(686, 7);
            this.buttonSendNemSMS.Name = "buttonSendNemSMS";
            this.buttonSendNemSMS.Size = new System.Drawing.Size(85, 20);
            this.buttonSendNemSMS.TabIndex = 28;
            this.buttonSendNemSMS.Text = "Opret NemSMS";
            this.buttonSendNemSMS.UseVisualStyleBackColor = false;
            // 
            // labelChildIsArchived
            // 
            this.labelChildIsArchived.BackColor = System.Drawing.Color.Transparent;
            this.labelChildIsArchived.Cursor = System.Windows.Forms.Cursors.Default;
            this.labelChildIsArchived.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(120)))), ((int)(((byte)(0)))));
            this.labelChildIsArchived.Location = new System.Drawing.Point(168, 13);
            this.labelChildIsArchived.Name = "labelChildIsArchived";
            this.labelChildIsArchived.Size = new System.Drawing.Size(207, 20);
            this.labelChildIsArchived.TabIndex = 11;
            this.labelChildIsArchived.Text = "B A R N E T  E R  A R K I V E R E T";
            this.labelChildIsArchived.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // tabPageActivities
            // 
            this.tabPageActivities.Location = new System.Drawing.Point(4, 25);
            this.tabPageActivities.Name = "tabPageActivities";
            this.tabPageActivities.Padding = new System.Windows.Forms.Padding(3);
            this.tabPageActivities.Size = new System.Drawing.Size(856, 272);
            this.tabPageActivities.TabIndex = 0;
            this.tabPageActivities.Text = "Aktiviteter";
            this.tabPageActivities.UseVisualStyleBackColor = true;
            // 
            // tabControlLow
            // 
            this.tabControlLow.AllowCloseTabs = false;
            this.tabControlLow.AllowTabReordering = false;
            this.tabControlLow.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tabControlLow.Controls.Add(this.tabPageActivities);
            this.tabControlLow.Controls.Add(this.tabPageConsent);
            this.tabControlLow.Controls.Add(this.tabPageFamilyInformation);
            this.tabControlLow.Controls.Add(this.tabPageSpecialInformation);
            this.tabControlLow.Controls.Add(this.tabPageRisks);
            this.tabControlLow.Controls.Add(this.tabPageBelongs);
            this.tabControlLow.Controls.Add(this.tabPageHealthcare);
            this.tabControlLow.Controls.Add(this.tabPageAdministration);
            this.tabControlLow.Controls.Add(this.tabPageDocuments);
            this.tabControlLow.Controls.Add(this.tabPageMedComMessages);
            this.tabControlLow.Controls.Add(this.tabPageMessages);
            this.tabControlLow.Controls.Add(this.tabPageHistory);
            this.tabControlLow.Controls.Add(this.tabPageEvents);
            this.tabControlLow.ItemSize = new System.Drawing.Size(71, 21);
            this.tabControlLow.Location = new System.Drawing.Point(0, 216);
            this.tabControlLow.Name = "tabControlLow";
            this.tabControlLow.SelectedIndex = 0;
            this.tabControlLow.Size = new System.Drawing.Size(864, 301);
            this.tabControlLow.SwitchPageViaKeyboard = true;
            this.tabControlLow.TabIndex = 15;
            // 
            // tabPageConsent
            // 
            this.tabPageConsent.Location = new System.Drawing.Point(4, 25);
            this.tabPageConsent.Name = "tabPageConsent";
            this.tabPageConsent.Size = new System.Drawing.Size(856, 272);
            this.tabPageConsent.TabIndex = 10;
            this.tabPageConsent.Text = "Samtykke";
            this.tabPageConsent.UseVisualStyleBackColor = true;
            // 
            // tabPageFamilyInformation
            // 
            this.tabPageFamilyInformation.BackColor = System.Drawing.Color.White;
            this.tabPageFamilyInformation.Controls.Add(this.groupBoxFamilyInformation);
            this.tabPageFamilyInformation.Controls.Add(this.groupBoxFamilyInformationFamilyStatus);
            this.tabPageFamilyInformation.Controls.Add(this.groupBoxFamilyInformationLanguage);
            this.tabPageFamilyInformation.Location = new System.Drawing.Point(4, 25);
            this.tabPageFamilyInformation.Name = "tabPageFamilyInformation";
            this.tabPageFamilyInformation.Size = new System.Drawing.Size(856, 272);
            this.tabPageFamilyInformation.TabIndex = 1;
            this.tabPageFamilyInformation.Text = "Familie info";
            // 
            // groupBoxFamilyInformation
            // 
            this.groupBoxFamilyInformation.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.groupBoxFamilyInformation.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxFamilyInformation.Controls.Add(this.label38);
            this.groupBoxFamilyInformation.Controls.Add(this.label37);
            this.groupBoxFamilyInformation.Controls.Add(this.textBoxMaternityLeaveFather);
            this.groupBoxFamilyInformation.Controls.Add(this.label39);
            this.groupBoxFamilyInformation.Controls.Add(this.textBoxMaternityLeaveMother);
            this.groupBoxFamilyInformation.Controls.Add(this.panel18);
            this.groupBoxFamilyInformation.Controls.Add(this.comboBoxFamilyCategory);
            this.groupBoxFamilyInformation.Controls.Add(this.labelCategory);
            this.groupBoxFamilyInformation.Controls.Add(this.label32);
            this.groupBoxFamilyInformation.Controls.Add(this.label33);
            this.groupBoxFamilyInformation.Controls.Add(this.checkBoxMultipleBirth);
            this.groupBoxFamilyInformation.Controls.Add(this.textBoxFathersChildNo);
            this.groupBoxFamilyInformation.Controls.Add(this.textBoxMothersChildNo);
            this.groupBoxFamilyInformation.Location = new System.Drawing.Point(502, 111);
            this.groupBoxFamilyInformation.Name = "groupBoxFamilyInformation";
            this.groupBoxFamilyInformation.Size = new System.Drawing.Size(351, 159);
            this.groupBoxFamilyInformation.TabIndex = 6;
            this.groupBoxFamilyInformation.TabStop = false;
            this.groupBoxFamilyInformation.Text = "Familieoplysninger";
            // 
            // label38
            // 
            this.label38.BackColor = System.Drawing.Color.Transparent;
            this.label38.Font = new System.Drawing.Font("Verdana", 7F);
            this.label38.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label38.Location = new System.Drawing.Point(97, 106);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(56, 16);
            this.label38.TabIndex = 53;
            this.label38.Text = "Mor (uger)";
            this.label38.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label37
            // 
            this.label37.BackColor = System.Drawing.Color.Transparent;
            this.label37.Font = new System.Drawing.Font("Verdana", 7F);
            this.label37.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label37.Location = new System.Drawing.Point(9, 106);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(88, 16);
            this.label37.TabIndex = 52;
            this.label37.Text = "Orlov";
            // 
            // textBoxMaternityLeaveFather
            // 
            this.textBoxMaternityLeaveFather.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMaternityLeaveFather.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxMaternityLeaveFather, true);
            this.guiValidator1.SetIsNumber(this.textBoxMaternityLeaveFather, true);
            this.textBoxMaternityLeaveFather.Location = new System.Drawing.Point(304, 104);
            this.textBoxMaternityLeaveFather.MaxLength = 2;
            this.textBoxMaternityLeaveFather.Name = "textBoxMaternityLeaveFather";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxMaternityLeaveFather, true);
            this.textBoxMaternityLeaveFather.Size = new System.Drawing.Size(40, 22);
            this.textBoxMaternityLeaveFather.TabIndex = 56;
            // 
            // label39
            // 
            this.label39.BackColor = System.Drawing.Color.Transparent;
            this.label39.Font = new System.Drawing.Font("Verdana", 7F);
            this.label39.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label39.Location = new System.Drawing.Point(240, 105);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(56, 16);
            this.label39.TabIndex = 55;
            this.label39.Text = "Far (uger)";
            this.label39.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // textBoxMaternityLeaveMother
            // 
            this.textBoxMaternityLeaveMother.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMaternityLeaveMother.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxMaternityLeaveMother, true);
            this.guiValidator1.SetIsNumber(this.textBoxMaternityLeaveMother, true);
            this.textBoxMaternityLeaveMother.Location = new System.Drawing.Point(161, 105);
            this.textBoxMaternityLeaveMother.MaxLength = 2;
            this.textBoxMaternityLeaveMother.Name = "textBoxMaternityLeaveMother";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxMaternityLeaveMother, true);
            this.textBoxMaternityLeaveMother.Size = new System.Drawing.Size(40, 22);
            this.textBoxMaternityLeaveMother.TabIndex = 54;
            // 
            // panel18
            // 
            this.panel18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel18.Location = new System.Drawing.Point(8, 62);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(336, 1);
            this.panel18.TabIndex = 51;
            // 
            // comboBoxFamilyCategory
            // 
            this.comboBoxFamilyCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxFamilyCategory.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxFamilyCategory.ItemHeight = 14;
            this.comboBoxFamilyCategory.Items.AddRange(new object[] {
            "Danish",
            "Swedish",
            "Norwegian",
            "etc"});
            this.comboBoxFamilyCategory.Location = new System.Drawing.Point(120, 31);
            this.comboBoxFamilyCategory.MaxDropDownItems = 25;
            this.comboBoxFamilyCategory.Name = "comboBoxFamilyCategory";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxFamilyCategory, true);
            this.comboBoxFamilyCategory.Size = new System.Drawing.Size(225, 19);
            this.comboBoxFamilyCategory.TabIndex = 3;
            // 
            // labelCategory
            // 
            this.labelCategory.BackColor = System.Drawing.Color.Transparent;
            this.labelCategory.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCategory.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCategory.Location = new System.Drawing.Point(8, 34);
            this.labelCategory.Name = "labelCategory";
            this.labelCategory.Size = new System.Drawing.Size(136, 16);
            this.labelCategory.TabIndex = 4;
            this.labelCategory.Text = "Kategori";
            // 
            // label32
            // 
            this.label32.BackColor = System.Drawing.Color.Transparent;
            this.label32.Font = new System.Drawing.Font("Verdana", 7F);
            this.label32.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label32.Location = new System.Drawing.Point(8, 79);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(72, 16);
            this.label32.TabIndex = 42;
            this.label32.Text = "Mors barn nr.";
            // 
            // label33
            // 
            this.label33.BackColor = System.Drawing.Color.Transparent;
            this.label33.Font = new System.Drawing.Font("Verdana", 7F);
            this.label33.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label33.Location = new System.Drawing.Point(136, 75);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(72, 16);
            this.label33.TabIndex = 44;
            this.label33.Text = "Fars barn nr.";
            // 
            // checkBoxMultipleBirth
            // 
            this.checkBoxMultipleBirth.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMultipleBirth.CheckAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMultipleBirth.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMultipleBirth.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMultipleBirth.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMultipleBirth.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMultipleBirth.Location = new System.Drawing.Point(271, 75);
            this.checkBoxMultipleBirth.Name = "checkBoxMultipleBirth";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMultipleBirth, true);
            this.checkBoxMultipleBirth.Size = new System.Drawing.Size(64, 16);
            this.checkBoxMultipleBirth.TabIndex = 6;
            this.checkBoxMultipleBirth.Text = "Flerfødt";
            this.checkBoxMultipleBirth.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.checkBoxMultipleBirth.UseVisualStyleBackColor = false;
            this.checkBoxMultipleBirth.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // textBoxFathersChildNo
            // 
            this.textBoxFathersChildNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxFathersChildNo.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxFathersChildNo, true);
            this.guiValidator1.SetIsNumber(this.textBoxFathersChildNo, true);
            this.textBoxFathersChildNo.Location = new System.Drawing.Point(216, 75);
            this.textBoxFathersChildNo.MaxLength = 2;
            this.textBoxFathersChildNo.Name = "textBoxFathersChildNo";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxFathersChildNo, true);
            this.textBoxFathersChildNo.Size = new System.Drawing.Size(24, 22);
            this.textBoxFathersChildNo.TabIndex = 5;
            // 
            // textBoxMothersChildNo
            // 
            this.textBoxMothersChildNo.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMothersChildNo.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxMothersChildNo, true);
            this.guiValidator1.SetIsNumber(this.textBoxMothersChildNo, true);
            this.textBoxMothersChildNo.Location = new System.Drawing.Point(88, 76);
            this.textBoxMothersChildNo.MaxLength = 2;
            this.textBoxMothersChildNo.Name = "textBoxMothersChildNo";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxMothersChildNo, true);
            this.textBoxMothersChildNo.Size = new System.Drawing.Size(24, 22);
            this.textBoxMothersChildNo.TabIndex = 4;
            // 
            // groupBoxFamilyInformationFamilyStatus
            // 
            this.groupBoxFamilyInformationFamilyStatus.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left)));
            this.groupBoxFamilyInformationFamilyStatus.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.choiceAuthorityPostSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.choiceAuthorityPreSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.choiceAuthorityFive);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.choiceAuthorityZero);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxYesNoLivingWithBothParentsFive);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.textBoxLivesWithOthersTextPostSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.textBoxLivesWithOthersTextPreSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.textBoxLivesWithOthersTextFive);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.textBoxLivesWithOthersTextZero);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxYesNoChildrenOfDifferentMarriagesFive);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivesWithOthersPostSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivesWithOthersPreSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivesWithOthersFive);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivesWithOthersZero);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivesWithBothPartTimePostSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivesWithBothPartTimePreSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivesWithBothPartTimeFive);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivesWithBothPartTimeZero);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivingWithFatherPostSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivingWithFatherPreSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivingWithFatherFive);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivingWithFatherZero);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxYesNoLivingWithBothParentsZero);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivingWithMotherPostSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivingWithMotherPreSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivingWithMotherFive);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxLivingWithMotherZero);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxYesNoLivingWithBothParentsPostSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxYesNoLivingWithBothParentsPreSchool);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label18);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label19);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label20);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label21);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label22);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label23);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label25);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label27);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.CheckBoxYesNoChildrenOfDifferentMarriagesZero);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label77);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label28);
            this.groupBoxFamilyInformationFamilyStatus.Controls.Add(this.label29);
            this.groupBoxFamilyInformationFamilyStatus.Location = new System.Drawing.Point(0, 1);
            this.groupBoxFamilyInformationFamilyStatus.Name = "groupBoxFamilyInformationFamilyStatus";
            this.groupBoxFamilyInformationFamilyStatus.Size = new System.Drawing.Size(503, 269);
            this.groupBoxFamilyInformationFamilyStatus.TabIndex = 4;
            this.groupBoxFamilyInformationFamilyStatus.TabStop = false;
            this.groupBoxFamilyInformationFamilyStatus.Text = "Familiestatus";
            // 
            // choiceAuthorityPostSchool
            // 
            this.choiceAuthorityPostSchool.AutoSize = true;
            this.choiceAuthorityPostSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAuthorityPostSchool.Choice1Label = "Mor   ";
            this.choiceAuthorityPostSchool.Choice2Label = "Far";
            this.choiceAuthorityPostSchool.Choice3Label = "Fælles";
            this.choiceAuthorityPostSchool.Choice4Label = " ";
            this.choiceAuthorityPostSchool.Location = new System.Drawing.Point(423, 195);
            this.choiceAuthorityPostSchool.Name = "choiceAuthorityPostSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAuthorityPostSchool, true);
            this.choiceAuthorityPostSchool.Size = new System.Drawing.Size(67, 48);
            this.choiceAuthorityPostSchool.TabIndex = 38;
            this.choiceAuthorityPostSchool.Value = null;
            // 
            // choiceAuthorityPreSchool
            // 
            this.choiceAuthorityPreSchool.AutoSize = true;
            this.choiceAuthorityPreSchool.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAuthorityPreSchool.Choice1Label = "Mor   ";
            this.choiceAuthorityPreSchool.Choice2Label = "Far";
            this.choiceAuthorityPreSchool.Choice3Label = "Fælles";
            this.choiceAuthorityPreSchool.Choice4Label = " ";
            this.choiceAuthorityPreSchool.Location = new System.Drawing.Point(328, 195);
            this.choiceAuthorityPreSchool.Name = "choiceAuthorityPreSchool";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAuthorityPreSchool, true);
            this.choiceAuthorityPreSchool.Size = new System.Drawing.Size(67, 48);
            this.choiceAuthorityPreSchool.TabIndex = 28;
            this.choiceAuthorityPreSchool.Value = null;
            // 
            // choiceAuthorityFive
            // 
            this.choiceAuthorityFive.AutoSize = true;
            this.choiceAuthorityFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAuthorityFive.Choice1Label = "Mor   ";
            this.choiceAuthorityFive.Choice2Label = "Far";
            this.choiceAuthorityFive.Choice3Label = "Fælles";
            this.choiceAuthorityFive.Choice4Label = " ";
            this.choiceAuthorityFive.Location = new System.Drawing.Point(238, 195);
            this.choiceAuthorityFive.Name = "choiceAuthorityFive";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAuthorityFive, true);
            this.choiceAuthorityFive.Size = new System.Drawing.Size(67, 48);
            this.choiceAuthorityFive.TabIndex = 18;
            this.choiceAuthorityFive.Value = null;
            // 
            // choiceAuthorityZero
            // 
            this.choiceAuthorityZero.AutoSize = true;
            this.choiceAuthorityZero.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.choiceAuthorityZero.Choice1Label = "Mor   ";
            this.choiceAuthorityZero.Choice2Label = "Far";
            this.choiceAuthorityZero.Choice3Label = "Fælles";
            this.choiceAuthorityZero.Choice4Label = " ";
            this.choiceAuthorityZero.Location = new System.Drawing.Point(151, 194);
            this.choiceAuthorityZero.Name = "choiceAuthorityZero";
            this.guiWatcher1.SetNotifyOnChange(this.choiceAuthorityZero, true);
            this.choiceAuthorityZero.Size = new System.Drawing.Size(67, 48);
            this.choiceAuthorityZero.TabIndex = 8;
            this.choiceAuthorityZero.Value = null;
            // 
            // CheckBoxYesNoLivingWithBothParentsFive
            // 
            this.CheckBoxYesNoLivingWithBothParentsFive.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(248)))), ((int)(((byte)(254)))), ((int)(((byte)(245)))));
            this.CheckBoxYesNoLivingWithBothParentsFive.Location = new System.Drawing.Point(230, 31);
            this.CheckBoxYesNoLivingWithBothParentsFive.Name = "CheckBoxYesNoLivingWithBothParentsFive";
            this.guiWatcher1.SetNotifyOnChange(this.CheckBoxYesNoLivingWithBothParentsFive, true);
            this.InitializeComponentPart2();
            this.InitializeComponentPart3();
            this.InitializeComponentPart4();
            this.InitializeComponentPart5();
            this.InitializeComponentPart6();
        }
    }
}
