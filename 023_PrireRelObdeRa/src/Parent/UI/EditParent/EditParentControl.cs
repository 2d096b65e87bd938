/*
 * Declares the fields and teardown of a Windows Forms user control for editing a parent's record.
 * The fields cover two tab controls and their plain TabPage pages, plus group boxes, labels, text
 * boxes, combo boxes, check boxes, buttons, panels and a date picker. Every field starts as null,
 * and this code does not create, lay out or wire any of them. Most fields are internal, so any
 * code in the assembly can reach them; the few private ones can be reached only from inside the
 * class. Dispose is the only method, and it releases the components container and then the base
 * control.
 */
namespace PrireRel.ObdeRa.Parent.UI.EditParent
{
    public partial class EditParentControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Holds non-visual components owned by the control. Dispose releases it only when it is
        /// not null, so leaving it unassigned is allowed and just skips that step.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// One of two fields of the project's TabControl type; tabControlLow is the other. Every
        /// TabPage field in the class uses the framework type instead.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TabControl TabControlPersonalInformation;
        /// <summary>
        /// The tab pages are plain System.Windows.Forms.TabPage, while the tab controls that hold
        /// them are PrireRel.ObdeRa.Controls.TabControl.
        /// </summary>
        internal System.Windows.Forms.TabPage TabPageInformation;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationInformationCityName;
        /// <summary>
        /// C# names are case-sensitive, so references must match this field's exact casing, with a
        /// lowercase "personal" after "TextBox", unlike its label
        /// LabelPersonalRelationInformationJobTitle.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxpersonalRelationInformationJobTitle;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationInformationJobTitle;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxEMail;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxMobilePhone;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxWorkPhone;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxPhoneNo;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxZipCode;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxAddress;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxLastname;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxFirstname;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxCpr;
        internal PrireRel.ObdeRa.Controls.Label LabelEmail;
        internal PrireRel.ObdeRa.Controls.Label LabelMobilePhone;
        internal PrireRel.ObdeRa.Controls.Label LabelWorkPhone;
        internal PrireRel.ObdeRa.Controls.Label LabelAddress;
        internal PrireRel.ObdeRa.Controls.Label LabelZipCode;
        internal PrireRel.ObdeRa.Controls.Label LabelPhone;
        internal PrireRel.ObdeRa.Controls.Label LabelLastname;
        internal PrireRel.ObdeRa.Controls.Label LabelFirstname;
        internal PrireRel.ObdeRa.Controls.Label LabelCpr;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxPersonalRelationEthnicity;
        /// <summary>
        /// Starts with a lowercase "comboBox", while ComboBoxPersonalRelationCitizenship next to it
        /// starts with uppercase; references must use each field's own casing.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxNativeLanguage;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxPersonalRelationCitizenship;
        internal PrireRel.ObdeRa.Controls.Label LabelpersonalRelationLanguage;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxPersonalRelationChildren;
        internal System.Windows.Forms.TabPage TabPagePregnancy;
        /// <summary>
        /// The only label field declared with System.Windows.Forms.Label rather than
        /// PrireRel.ObdeRa.Controls.Label. Whatever is assigned to it must be of the framework
        /// type, and swapping the declared type changes that.
        /// </summary>
        internal System.Windows.Forms.Label labelSubtitle;
        /// <summary>
        /// One of three fields of the framework's Panel type, with panelRelations and
        /// panelAssociatedGroups. panel19 and panelTop are declared with two other Panel types.
        /// </summary>
        internal System.Windows.Forms.Panel panelChildAssociation;
        internal System.Windows.Forms.TabPage tabPageContinuation;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxPersonalRelationOccupation;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxPersonalRelationEducation;
        internal PrireRel.ObdeRa.Controls.GroupBox GroupBoxPersonalRelationHealth;
        internal PrireRel.ObdeRa.Controls.Label label3;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPersonalRelationHandicaps;
        internal PrireRel.ObdeRa.Controls.Label label2;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxPersonalRelationHealthTypeAllergy;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationHealthTypeAllergy;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationHealthAllergies;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationHealthDiseases;
        /// <summary>
        /// Declared as CheckBoxYesNo, so the field type, not the word RadioButton in its name,
        /// decides what kind of control it can hold.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoRadioButtonPersonalRelationHealthDiseases;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoPersonalRelationHealthAllergies;
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxStatus;
        internal PrireRel.ObdeRa.Controls.Label label5;
        /// <summary>
        /// This validator type lives in PrireRel.Controls, not PrireRel.ObdeRa.Controls like the
        /// watcher above it, so the two namespaces cannot be swapped when these fields are edited.
        /// </summary>
        internal PrireRel.Controls.GUIValidator guiValidator1;
        /// <summary>
        /// Like every field here, these tab pages are null until assigned. Any code that reads one
        /// before that throws a NullReferenceException.
        /// </summary>
        internal System.Windows.Forms.TabPage tabPageEPDS;
        internal System.Windows.Forms.TabPage tabPageHealthcare;
        internal System.Windows.Forms.TabPage tabPageDocumentStore;
        internal System.Windows.Forms.TabPage tabPageActivities;
        internal System.Windows.Forms.TabPage tabPageAdministration;
        /// <summary>
        /// Private, unlike most group boxes here, so only code inside this class can reach
        /// groupBox12 and groupBox11. groupBox1, groupBox2, groupBox3, groupBoxOtherPeople and
        /// groupBoxAdministrationFirst are private in the same way.
        /// </summary>
        private PrireRel.ObdeRa.Controls.GroupBox groupBox12;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox11;
        internal PrireRel.ObdeRa.Controls.Label label6;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDistrict;
        internal PrireRel.ObdeRa.Controls.Label label53;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxHealthcarePerson;
        internal PrireRel.ObdeRa.Controls.Label label50;
        internal System.Windows.Forms.Panel panelRelations;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxInformation;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsDKALSMSSubscriber;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsDKALMailSubscriber;
        internal PrireRel.ObdeRa.Controls.Button buttonYellowNote;
        internal PrireRel.ObdeRa.Controls.Label label11;
        internal PrireRel.ObdeRa.Controls.Label label12;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusZero;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusPreSchool;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEmploymentStatusFive;
        /// <summary>
        /// The three employment-status fields above are CheckBoxYesNo, but this one is
        /// CheckBoxYesNoDontKnow. Code that handles all four together must allow for two distinct
        /// types.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNoDontKnow CheckBoxYesNoDontKnowEmploymentStatusPostSchool;
        internal PrireRel.ObdeRa.Controls.Label label15;
        internal PrireRel.ObdeRa.Controls.Label label16;
        internal PrireRel.ObdeRa.Controls.Label label17;
        internal PrireRel.ObdeRa.Controls.Label label8;
        internal PrireRel.ObdeRa.Controls.Label label1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxLanguageSpoken;
        internal PrireRel.ObdeRa.Controls.Label label20;
        internal PrireRel.ObdeRa.Controls.Label label7;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxIntepreterRequiredFrom;
        internal PrireRel.ObdeRa.Controls.Label labelTranslatorLanguage;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoIntepreterRequired;
        internal PrireRel.ObdeRa.Controls.Label label4;
        internal PrireRel.ObdeRa.Controls.Label label10;
        internal PrireRel.ObdeRa.Controls.Label label9;
        /// <summary>
        /// Three separate CheckBoxYesNo fields for education. Nothing in these declarations ties
        /// them together, so each keeps its own value.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEducationTwoYears;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEducationUpper;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoEducationLower;
        internal PrireRel.ObdeRa.Controls.Label labelBirthCountry;
        /// <summary>
        /// Plain project CheckBox fields, not CheckBoxYesNo. Each keeps its own checked state, and
        /// nothing here stops more than one of these three from being set.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationImmigrantFirstGeneration;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationImmigrantSecondGeneration;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationRefugee;
        internal System.Windows.Forms.TabPage tabPageBrilato;
        internal System.Windows.Forms.TabPage tabPageWHOWellBeing;
        internal System.Windows.Forms.TabPage tabPageAlcohol;
        internal PrireRel.ObdeRa.Controls.Button buttonSendNemSMS;
        internal System.Windows.Forms.TabPage tabPageParentWelfare;
        internal System.Windows.Forms.TabPage tabPageEdoc;
        internal System.Windows.Forms.TabPage tabPageAcadre;
        internal System.Windows.Forms.TabPage tabPageMedComMessages;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxDueDate;
        /// <summary>
        /// The only date picker field in the class, so any due-date value read from the control has
        /// to come from here.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.DateTimePicker DateTimePickerDueDate;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNo1;
        internal PrireRel.ObdeRa.Controls.Label label13;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationPregnancyBirthPlaceTerm;
        internal PrireRel.ObdeRa.Controls.Label label14;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxSecondaryHealthcarePerson;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxCareLevel;
        internal PrireRel.ObdeRa.Controls.Label LabelCareLevel;
        /// <summary>
        /// The second project TabControl. Like TabControlPersonalInformation, it is internal and
        /// null until assigned.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TabControl tabControlLow;
        internal System.Windows.Forms.TabPage tabPageActivitiesLow;
        internal System.Windows.Forms.TabPage tabPageConsent;
        internal System.Windows.Forms.TabPage tabPageFamilyInformation;
        internal System.Windows.Forms.TabPage tabPageHealthcareLow;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox1;
        internal System.Windows.Forms.Panel panelAssociatedGroups;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox2;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBox3;
        /// <summary>
        /// This Panel comes from PrireRel.ObdeRa.Controls, while panelTop uses TM.Controls.Panel.
        /// Changing the namespace of either field changes the control type.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Panel panel19;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxOpenHouse;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBox4;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxDistrictLocked;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBox5;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPhysioTherapist;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxAssocPhysician;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBox6;
        internal PrireRel.ObdeRa.Controls.Label label97;
        internal PrireRel.ObdeRa.Controls.Label label98;
        internal PrireRel.ObdeRa.Controls.Label label99;
        internal PrireRel.ObdeRa.Controls.Label label100;
        internal PrireRel.ObdeRa.Controls.Label label101;
        internal PrireRel.ObdeRa.Controls.Label label78;
        internal System.Windows.Forms.TabPage tabPageHistory;
        internal System.Windows.Forms.TabPage tabPageMessages;
        /// <summary>
        /// TM.Controls.Panel is a different type from the PrireRel.ObdeRa.Controls.Panel used for
        /// panel19, even though both are named Panel.
        /// </summary>
        private WELDAZO.Controls.Panel panelTop;
        internal PrireRel.ObdeRa.Controls.Label labelImportantInformation;
        /// <summary>
        /// The only private TabPage field; every other tab page is internal. Code outside the class
        /// cannot reach this page directly.
        /// </summary>
        private System.Windows.Forms.TabPage tabPageBelongs;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox3;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxOtherPeople;
        /// <summary>
        /// Three separate text boxes, declared in descending order. Declaration order has no effect
        /// on behavior.
        /// </summary>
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
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxAdministrationFirst;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxAdministrationStatus;
        /// <summary>
        /// Two independent protection check boxes, each holding its own checked state.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxAddressProtection;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsPhoneNumberProtected;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoAllowJournal;
        internal PrireRel.ObdeRa.Controls.Label label52;
        internal PrireRel.ObdeRa.Controls.Label label19;
        internal PrireRel.ObdeRa.Controls.Label label54;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsManualEditingAllowed;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxForwardMunicipality;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo checkBoxYesNoPermissionToForwardToOtherMunicipality;
        /// <summary>
        /// Four independent CheckBox fields. Nothing in these declarations links them, so
        /// checkBoxActive and checkBoxPassive, or checkBoxArchived and checkBoxNotArchived, can all
        /// hold checked at once.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPassive;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxArchived;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxNotArchived;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxActive;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxIsVisibleInParentSolution;
        internal PrireRel.ObdeRa.Controls.Label label18;

        /// <summary>
        /// Follows the standard dispose pattern. disposing is true on an explicit Dispose call and
        /// false on the finalizer path. Managed resources are released only in the first case,
        /// because on the finalizer path they may already have been finalized.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Both tests are needed. On the finalizer path (disposing false) the container must
            // not be touched, and a null container means there is nothing to release. Either case
            // skips straight to the base call.
            if (disposing && components != null)
            {
                // Disposing the container also disposes every component that was added to it.
                // Components not added to it are not released here.
                components.Dispose();
            }
            // Runs on both paths and after the container is released, so the base UserControl's
            // own teardown always happens last. Removing this call would leave the base control's
            // resources unreleased.
            base.Dispose(disposing);
        }
    }
}
