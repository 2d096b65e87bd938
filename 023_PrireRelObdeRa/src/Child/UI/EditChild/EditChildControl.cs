/*
 * Declares the controls and the component container of a Windows Forms UserControl, and disposes
 * that container along with the control. The controls include labels, text boxes, combo boxes,
 * check boxes, Choice controls, group boxes, panels, two tab controls and many tab pages. Each
 * field is only a reference, so it stays null until something assigns a control to it, and code
 * that touches a field before then throws a NullReferenceException. Most fields are internal, so
 * any class in the same assembly can read or set these controls directly. The private fields are
 * reachable only from this class, and one tab page is public. Dispose releases the container first
 * and then hands over to the UserControl base class.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.EditChild
{
    public partial class EditChildControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// This is the stock System.Windows.Forms.Label, while most labels below use
        /// PrireRel.ObdeRa.Controls.Label. Both namespaces have types named Label, TextBox, Panel,
        /// GroupBox, ComboBox, CheckBox, Button and TabControl, so every field spells out its full
        /// type name to keep the two apart, whatever the using directives bring in.
        /// </summary>
        internal System.Windows.Forms.Label labelSubtitle;
        /// <summary>
        /// A PrireRel.ObdeRa.Controls.TabControl, while every tab page field below holds a stock
        /// System.Windows.Forms.TabPage. The fields are declared independently, so nothing in these
        /// declarations decides which pages sit in this control and which sit in tabControlLow.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TabControl tabControlChild;
        internal System.Windows.Forms.TabPage tabPageMasterRecord;
        internal PrireRel.ObdeRa.Controls.Panel panelTop;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBox1;
        internal PrireRel.ObdeRa.Controls.Label label5;
        internal PrireRel.ObdeRa.Controls.Label label10;
        internal PrireRel.ObdeRa.Controls.Label label4;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAddress;
        internal PrireRel.ObdeRa.Controls.Label label3;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxCPRNo;
        internal PrireRel.ObdeRa.Controls.Label label9;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxStatusPrimary;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxZip;
        /// <summary>
        /// The city is held in a Label-type field, not a TextBox like the zip code beside it, so
        /// code that fills in a city must go through the Label type's members rather than the
        /// TextBox ones used for the zip code.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Label labelCity;
        internal PrireRel.ObdeRa.Controls.Label label8;
        internal PrireRel.ObdeRa.Controls.Label label7;
        internal PrireRel.ObdeRa.Controls.Label label6;
        internal PrireRel.ObdeRa.Controls.TabControl tabControlLow;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTelephone;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLastName;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFirstName;
        /// <summary>
        /// The only stock ErrorProvider among these fields. It is private, so only this class can
        /// reach it through this field, and it is a separate object from guiValidator1.
        /// </summary>
        private System.Windows.Forms.ErrorProvider errorProvider1;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxRelations;
        /// <summary>
        /// This panel is the Windows Forms Panel, not the PrireRel.ObdeRa.Controls Panel used for
        /// panelTop. Anything that subclass adds does not apply here, and the same holds for
        /// panelAssociatedGroups.
        /// </summary>
        internal System.Windows.Forms.Panel panelRelations;
        internal System.Windows.Forms.TabPage tabPageInfants;
        internal PrireRel.ObdeRa.Controls.Label label73;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxEmail;
        internal System.Windows.Forms.TabPage tabPageGrowth;
        internal System.Windows.Forms.TabPage tabPageContinuation;
        internal System.Windows.Forms.TabPage tabPageHealth;
        internal PrireRel.ObdeRa.Controls.TextBox textBox1;
        internal PrireRel.ObdeRa.Controls.Label label2;
        internal System.Windows.Forms.TabPage tabPageDiet;
        internal System.Windows.Forms.TabPage tabPageSchoolChildren;
        /// <summary>
        /// Despite the textBox prefix, this field is typed as PrireRel.ObdeRa.Controls.Label, so
        /// any code that assigns it, casts it or sets its value must use the Label type.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Label textBoxAge;
        /// <summary>
        /// Its type comes from PrireRel.Controls, not from PrireRel.ObdeRa.Controls like
        /// guiWatcher1 and most other fields, so that namespace must resolve for this declaration
        /// to compile.
        /// </summary>
        internal PrireRel.Controls.GUIValidator guiValidator1;
        internal PrireRel.ObdeRa.Controls.Button buttonYellowNote;
        internal PrireRel.ObdeRa.Controls.Label labelChildIsArchived;
        /// <summary>
        /// The one public field. Unlike the internal fields, code outside this assembly can read
        /// and even replace this tab page through it, so narrowing its access would stop such
        /// callers from compiling.
        /// </summary>
        public System.Windows.Forms.TabPage tabPageSightHearingSchema;
        internal System.Windows.Forms.TabPage tabPageDocuments;
        internal PrireRel.ObdeRa.Controls.Label label1;
        /// <summary>
        /// Declared with the same PrireRel ComboBox type as comboBoxStatusPrimary, but as its own
        /// field, so nothing in these declarations links a selection in one to the other.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxStatusSecondary;
        internal PrireRel.ObdeRa.Controls.Button buttonSendNemSMS;
        internal System.Windows.Forms.TabPage tabPageActivities;
        internal System.Windows.Forms.TabPage tabPageFamilyInformation;
        internal System.Windows.Forms.TabPage tabPageSpecialInformation;
        internal System.Windows.Forms.TabPage tabPageRisks;
        internal System.Windows.Forms.TabPage tabPageBelongs;
        internal System.Windows.Forms.TabPage tabPageHealthcare;
        internal System.Windows.Forms.TabPage tabPageAdministration;
        internal System.Windows.Forms.TabPage tabPageHistory;
        internal System.Windows.Forms.TabPage tabPageEvents;
        internal System.Windows.Forms.TabPage tabPageADBBSchema;
        internal System.Windows.Forms.TabPage tabPagePUFSchema;
        internal System.Windows.Forms.TabPage tabPageBrainAndHeart;
        internal System.Windows.Forms.TabPage tabPageAcadre;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxFamilyInformationOccupation;
        internal PrireRel.ObdeRa.Controls.Label label15;
        internal PrireRel.ObdeRa.Controls.Label label16;
        internal PrireRel.ObdeRa.Controls.Label label12;
        internal PrireRel.ObdeRa.Controls.Label label13;
        internal PrireRel.ObdeRa.Controls.Label label14;
        /// <summary>
        /// This begins the mother's employment status set. The Zero, Five and PreSchool members are
        /// CheckBoxYesNo, while the PostSchool member is CheckBoxYesNoDontKnow, so code that loops
        /// over all four must handle both types.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusMotherZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusMotherFive;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusMotherPreSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNoDontKnow CheckBoxYesNoDontKnowEmploymentStatusMotherPostSchool;
        internal PrireRel.ObdeRa.Controls.Label label17;
        /// <summary>
        /// The father's set mirrors the mother's set above: three CheckBoxYesNo fields for Zero,
        /// Five and PreSchool, and a CheckBoxYesNoDontKnow for PostSchool.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusFatherZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusFatherFive;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusFatherPreSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNoDontKnow CheckBoxYesNoDontKnowEmploymentStatusFatherPostSchool;
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        internal System.Windows.Forms.TabPage tabPageMedComMessages;
        internal System.Windows.Forms.TabPage tabPageMessages;
        internal System.Windows.Forms.TabPage tabPageEdoc;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxSpecialInformationNetwork;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxSpecialInformationParents;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoIssuesInParenthood;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxIssuesWithParenthood;
        internal PrireRel.ObdeRa.Controls.Label label36;
        internal PrireRel.ObdeRa.Controls.Label label35;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxAdministrationSecondaryAddress;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSecondaryZipCode;
        /// <summary>
        /// As with labelCity, the secondary city is held in a Label-type field, next to a TextBox
        /// for its zip code.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Label labelSecondaryCity;
        internal PrireRel.ObdeRa.Controls.Label label26;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSecondaryAddress;
        internal PrireRel.ObdeRa.Controls.Label label24;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxFamilyInformationFamilyStatus;
        /// <summary>
        /// The LivingWithBothParents set is split: this Five member sits here, and its Zero,
        /// PostSchool and PreSchool members are declared further down. Declaration order has no
        /// effect on behaviour, so a set has to be found by name, not by position.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoLivingWithBothParentsFive;
        /// <summary>
        /// Four free-text fields, one for each of the suffixes Zero, Five, PreSchool and
        /// PostSchool. They share those suffixes with the CheckBoxLivesWithOthers fields below, and
        /// matching suffixes are the only link the declarations show between them.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLivesWithOthersTextPostSchool;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLivesWithOthersTextPreSchool;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLivesWithOthersTextFive;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLivesWithOthersTextZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoChildrenOfDifferentMarriagesPostSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoChildrenOfDifferentMarriagesPreSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoChildrenOfDifferentMarriagesFive;
        /// <summary>
        /// These names leave out the YesNo part that other fields of the same type carry, yet they
        /// are declared as CheckBoxYesNo. The same holds for the LivesWithBothPartTime,
        /// LivingWithFather and LivingWithMother sets that follow.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivesWithOthersPostSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivesWithOthersPreSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivesWithOthersFive;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivesWithOthersZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivesWithBothPartTimePostSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivesWithBothPartTimePreSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivesWithBothPartTimeFive;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivesWithBothPartTimeZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivingWithFatherPostSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivingWithFatherPreSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivingWithFatherFive;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivingWithFatherZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoLivingWithBothParentsZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivingWithMotherPostSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivingWithMotherPreSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivingWithMotherFive;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxLivingWithMotherZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoLivingWithBothParentsPostSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoLivingWithBothParentsPreSchool;
        internal PrireRel.ObdeRa.Controls.Label label18;
        internal PrireRel.ObdeRa.Controls.Label label19;
        internal PrireRel.ObdeRa.Controls.Label label20;
        internal PrireRel.ObdeRa.Controls.Label label21;
        internal PrireRel.ObdeRa.Controls.Label label22;
        internal PrireRel.ObdeRa.Controls.Label label23;
        internal PrireRel.ObdeRa.Controls.Label label25;
        internal PrireRel.ObdeRa.Controls.Label label27;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoChildrenOfDifferentMarriagesZero;
        internal PrireRel.ObdeRa.Controls.Label label77;
        internal PrireRel.ObdeRa.Controls.Label label28;
        internal PrireRel.ObdeRa.Controls.Label label29;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxHome;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHealthIssuesInHousing;
        internal PrireRel.ObdeRa.Controls.Label label30;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoHealthIssuesInHousing;
        internal PrireRel.ObdeRa.Controls.Label label31;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxFamilyInformation;
        internal PrireRel.ObdeRa.Controls.Label label38;
        internal PrireRel.ObdeRa.Controls.Label label37;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxMaternityLeaveFather;
        internal PrireRel.ObdeRa.Controls.Label label39;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxMaternityLeaveMother;
        /// <summary>
        /// Private, like several group boxes and panels and every Choice field below. Other classes
        /// in the assembly cannot reach these through fields, even when they can reach the internal
        /// controls declared beside them.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Panel panel18;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxFamilyCategory;
        internal PrireRel.ObdeRa.Controls.Label labelCategory;
        internal PrireRel.ObdeRa.Controls.Label label32;
        internal PrireRel.ObdeRa.Controls.Label label33;
        /// <summary>
        /// checkBoxMultipleBirth, checkBoxAdopted and checkBoxFosterChild use the plain PrireRel
        /// CheckBox type, not CheckBoxYesNo, so their values are read through a different type's
        /// members than the yes/no fields around them.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxMultipleBirth;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFathersChildNo;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxMothersChildNo;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxSpecialInformationFertility;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAdoptionAgeMonths;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxAdoptionCountry;
        internal PrireRel.ObdeRa.Controls.Label label34;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAdoptionAgeYrs;
        internal PrireRel.ObdeRa.Controls.Label label40;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxAdopted;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFosterChild;
        internal PrireRel.ObdeRa.Controls.Label label41;
        internal PrireRel.ObdeRa.Controls.Label label42;
        internal PrireRel.ObdeRa.Controls.Label label43;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoFertilityTreatment;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoProblemsDuringPregnancy;
        internal PrireRel.ObdeRa.Controls.Label label44;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxFamilyInformationLanguage;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxNativeLanguage;
        internal PrireRel.ObdeRa.Controls.Label label45;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxIntepreterRequiredFrom;
        internal PrireRel.ObdeRa.Controls.Label label46;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLanguageSpoken;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoIntepreterRequired;
        internal PrireRel.ObdeRa.Controls.Label label47;
        internal PrireRel.ObdeRa.Controls.Label label48;
        internal PrireRel.ObdeRa.Controls.Label label49;
        /// <summary>
        /// Private, unlike the DKAL labels, combo boxes and subscriber check boxes that follow,
        /// which are internal and so reachable from the rest of the assembly.
        /// </summary>
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxAdministrationDKAL;
        internal PrireRel.ObdeRa.Controls.Label labelSecondaryDKALRecipient;
        internal PrireRel.ObdeRa.Controls.Label labelPrimaryDKALRecipient;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxSecondaryDKALRecipient;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsDKALSMSSubscriber;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsDKALMailSubscriber;
        internal PrireRel.ObdeRa.Controls.Label labelNotificationRecipient;
        internal PrireRel.ObdeRa.Controls.Label labelSubscriptionStatus;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPrimaryDKALRecipient;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxNotificationRecipient;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxAdministrationPreferredTime;
        /// <summary>
        /// One check box per weekday, seven in all, declared from Sunday back to Monday. Each is
        /// its own field and shares no state with the others in these declarations.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSunday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxSaturday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFriday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxThursday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxWednesday;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPreferredTime;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPreferredTimeWeek;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxTuesday;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxMonday;
        internal PrireRel.ObdeRa.Controls.Label label50;
        internal PrireRel.ObdeRa.Controls.Label label51;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxAdministrationStatus;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxProtectedAddress;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsPhoneNumberProtected;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoAllowJournal;
        internal PrireRel.ObdeRa.Controls.Label label52;
        internal PrireRel.ObdeRa.Controls.Label label53;
        internal PrireRel.ObdeRa.Controls.Label label54;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsManualEditingAllowed;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxForwardMunicipal;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoPermissionToForward;
        /// <summary>
        /// checkBoxPassive, checkBoxArchived, checkBoxNotArchived and checkBoxActive are four
        /// independent CheckBox fields. Nothing in the declarations makes them exclusive, so each
        /// keeps its own state unless code sets them together.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPassive;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxArchived;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxNotArchived;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxActive;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxOtherPeople;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxOtherPartner3;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxOtherPartner2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxOtherPartner1;
        internal PrireRel.ObdeRa.Controls.Label label55;
        internal PrireRel.ObdeRa.Controls.Label label56;
        internal PrireRel.ObdeRa.Controls.Label label57;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxIntepreterName;
        internal PrireRel.ObdeRa.Controls.Label label61;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxCaseWorkerName;
        internal PrireRel.ObdeRa.Controls.Label label60;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPhysician;
        internal PrireRel.ObdeRa.Controls.Label label59;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxInstitution;
        internal PrireRel.ObdeRa.Controls.Label labelInstitutionType;
        internal PrireRel.ObdeRa.Controls.Label label65;
        /// <summary>
        /// A Label field labelInstitutionName and a TextBox field textBoxInstitutionName are both
        /// declared. They are distinct controls, so code that updates an institution name must pick
        /// the one it means.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Label labelInstitutionName;
        internal PrireRel.ObdeRa.Controls.Label label66;
        internal PrireRel.ObdeRa.Controls.Label label67;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxOtherDayCare;
        internal PrireRel.ObdeRa.Controls.Label label68;
        internal PrireRel.ObdeRa.Controls.Label label69;
        /// <summary>
        /// The start month and start year are separate text boxes, this one and
        /// textBoxInDayCareStartYear further down, next to the checkBoxInDayCare flag. Code that
        /// needs a start date has to read both.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxInDayCareStartMonth;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxSchool;
        internal PrireRel.ObdeRa.Controls.Label labelSchoolName;
        internal PrireRel.ObdeRa.Controls.Label label58;
        internal PrireRel.ObdeRa.Controls.Label labelClassLevel;
        internal PrireRel.ObdeRa.Controls.Label labelClassTrack;
        internal PrireRel.ObdeRa.Controls.Label label62;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxHomeCounty;
        internal PrireRel.ObdeRa.Controls.Label label63;
        internal PrireRel.ObdeRa.Controls.Label label64;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxInDayCareStartYear;
        internal PrireRel.ObdeRa.Controls.Label label70;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxInDayCare;
        /// <summary>
        /// The four network Choice fields, one per suffix, are all private, as is every Choice
        /// field in this class, so only this class reaches them.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Choice choiceNetworkZero;
        private PrireRel.ObdeRa.Controls.Choice choiceNetworkPostSchool;
        private PrireRel.ObdeRa.Controls.Choice choiceNetworkPreSchool;
        private PrireRel.ObdeRa.Controls.Choice choiceNetworkFive;
        internal PrireRel.ObdeRa.Controls.Label label71;
        internal PrireRel.ObdeRa.Controls.Label label72;
        internal PrireRel.ObdeRa.Controls.Label label74;
        internal PrireRel.ObdeRa.Controls.Label label75;
        internal System.Windows.Forms.TabPage tabPageSchoolHealth;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxRiskFactors;
        internal PrireRel.ObdeRa.Controls.Label label90;
        internal PrireRel.ObdeRa.Controls.Label label91;
        internal PrireRel.ObdeRa.Controls.Label label92;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox12;
        internal System.Windows.Forms.Panel panelAssociatedGroups;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox11;
        private PrireRel.ObdeRa.Controls.Panel panel19;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxOpenHouse;
        internal PrireRel.ObdeRa.Controls.Label label97;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxDistrictLocked;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDistrict;
        internal PrireRel.ObdeRa.Controls.Label label98;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPhysioTherapist;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxAssocPhysician;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxHealthcarePerson;
        internal PrireRel.ObdeRa.Controls.Label label99;
        internal PrireRel.ObdeRa.Controls.Label label100;
        internal PrireRel.ObdeRa.Controls.Label label101;
        internal PrireRel.ObdeRa.Controls.Label label103;
        internal PrireRel.ObdeRa.Controls.Label label104;
        internal PrireRel.ObdeRa.Controls.Label label105;
        /// <summary>
        /// The second-hand smoking set has all four suffixes, but its PostSchool and PreSchool
        /// members are declared further down among the abuse fields.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Choice choiceExposedSecondHandSmokingZero;
        /// <summary>
        /// The authority set has its Zero, Five and PreSchool members here; its PostSchool member
        /// is declared near the end of the list.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Choice choiceAuthorityZero;
        private PrireRel.ObdeRa.Controls.Choice choiceAuthorityFive;
        private PrireRel.ObdeRa.Controls.Choice choiceAuthorityPreSchool;
        private PrireRel.ObdeRa.Controls.Choice choiceExposedSecondHandSmokingFive;
        internal PrireRel.ObdeRa.Controls.Label label106;
        internal PrireRel.ObdeRa.Controls.Label label95;
        /// <summary>
        /// The other-abuse and alcohol-abuse sets, for both mother and father, each carry only the
        /// Zero, Five and PreSchool suffixes. Unlike the authority and smoking sets, they have no
        /// PostSchool field.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Choice choiceOtherAbuseFatherPreSchool;
        private PrireRel.ObdeRa.Controls.Choice choiceOtherAbuseFatherFive;
        private PrireRel.ObdeRa.Controls.Choice choiceOtherAbuseFatherZero;
        private PrireRel.ObdeRa.Controls.Choice choiceOtherAbuseMotherPreSchool;
        private PrireRel.ObdeRa.Controls.Choice choiceOtherAbuseMotherFive;
        private PrireRel.ObdeRa.Controls.Choice choiceOtherAbuseMotherZero;
        private PrireRel.ObdeRa.Controls.Choice choiceAlchoholAbuseFatherPreSchool;
        private PrireRel.ObdeRa.Controls.Choice choiceAlchoholAbuseFatherFive;
        private PrireRel.ObdeRa.Controls.Choice choiceAlchoholAbuseFatherZero;
        private PrireRel.ObdeRa.Controls.Choice choiceAlchoholAbuseMotherPreSchool;
        private PrireRel.ObdeRa.Controls.Choice choiceAlchoholAbuseMotherFive;
        private PrireRel.ObdeRa.Controls.Choice choiceAlchoholAbuseMotherZero;
        private PrireRel.ObdeRa.Controls.Choice choiceExposedSecondHandSmokingPostSchool;
        private PrireRel.ObdeRa.Controls.Choice choiceExposedSecondHandSmokingPreSchool;
        internal PrireRel.ObdeRa.Controls.Label label94;
        /// <summary>
        /// A single Choice field with no age suffix, unlike the other Choice fields.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Choice choiceDayCareOffer;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxInstitutionName;
        internal PrireRel.ObdeRa.Controls.Label label93;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxSpareTimeCare;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoAttendAfterSchoolClub;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAfterSchoolClubName;
        internal PrireRel.ObdeRa.Controls.Label label107;
        internal PrireRel.ObdeRa.Controls.Label label96;
        internal PrireRel.ObdeRa.Controls.Label label113;
        internal PrireRel.ObdeRa.Controls.Label label114;
        internal PrireRel.ObdeRa.Controls.Label label115;
        internal PrireRel.ObdeRa.Controls.Label label116;
        internal PrireRel.ObdeRa.Controls.Label label11;
        /// <summary>
        /// The PostSchool member of the authority set, declared apart from its Zero, Five and
        /// PreSchool members.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Choice choiceAuthorityPostSchool;
        internal System.Windows.Forms.TabPage tabPageConsent;
        /// <summary>
        /// A separate field from comboBoxHealthcarePerson, so the two selections are held in
        /// different controls and neither one is derived from the other here.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxSecondaryHealthcarePerson;
        internal PrireRel.ObdeRa.Controls.Label label76;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxLockRecipients;
        internal System.Windows.Forms.TabPage tabPageNBOSchema;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The disposing flag is true only when disposal is requested through Dispose(), not
            // when the garbage collector finalizes the control, so the container and its
            // components are released only then. The null check avoids a NullReferenceException
            // when no container was ever assigned to the field.
            if (disposing && components != null)
            {
                // Disposing the container disposes each component it holds, so they are released
                // together with this control rather than one field at a time.
                components.Dispose();
            }
            // Called whatever the flag is, and after the container, so UserControl still releases
            // its own window handle and child controls. Skipping this call would leave that base
            // cleanup undone.
            base.Dispose(disposing);
        }
    }
}
