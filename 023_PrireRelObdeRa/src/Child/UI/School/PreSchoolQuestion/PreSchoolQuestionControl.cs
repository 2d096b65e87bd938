/*
 * Declares the fields and lifecycle of a Windows Forms user control for pre-school questions,
 * built from check boxes, text boxes, labels, panels, a date picker and a save button. The
 * constructor runs InitializeComponent and then setValidatingLabels, so the second call sees
 * whatever state the first leaves in these fields. Before either call runs, every reference field
 * here is null by C# default. Dispose releases the components container only when disposing is
 * true and the container exists, then always passes control to UserControl's own Dispose. The
 * class is partial, so other declarations of the same class can add members.
 */
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolQuestion
{
    public partial class PreSchoolQuestionControl : System.Windows.Forms.UserControl
    {

        /// <summary>
        /// Order matters here: setValidatingLabels runs after InitializeComponent, so any field it
        /// reads that InitializeComponent assigns is already set. Swapping the two calls would
        /// leave those fields null when setValidatingLabels reads them.
        /// </summary>
        public PreSchoolQuestionControl()
        {
            InitializeComponent();
            setValidatingLabels();
        }

        /// <summary>
        /// Follows the standard dispose pattern. disposing is true on an explicit Dispose call and
        /// false on the finalizer path, where managed objects such as components must not be
        /// touched.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // The null check covers a control whose container was never created; without it, an
            // explicit Dispose would throw a NullReferenceException.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // Runs on both paths, so UserControl's own cleanup happens even when disposing is
            // false or components is null.
            base.Dispose(disposing);
        }
        #region Private fields

        private System.Windows.Forms.ErrorProvider preschoolQuestionErrorProvider;
        /// <summary>
        /// Container owned by this control. The Dispose override disposes it, and with it every
        /// component that was added to it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private PrireRel.ObdeRa.Controls.Label label1;
        private PrireRel.ObdeRa.Controls.Label label2;
        private PrireRel.ObdeRa.Controls.Label label3;
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        /// <summary>
        /// panelMid and panelEstablishingSchemaDetail are plain System.Windows.Forms.Panel, unlike
        /// the PrireRel.ObdeRa.Controls.Panel type of the other panels. Any member that exists only
        /// on that type is therefore not available on these two.
        /// </summary>
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Panel panel3;
        private PrireRel.ObdeRa.Controls.Panel panel6;
        private PrireRel.ObdeRa.Controls.Panel panel7;
        private PrireRel.ObdeRa.Controls.Panel panel1;
        private PrireRel.ObdeRa.Controls.Panel panel4;
        private PrireRel.ObdeRa.Controls.Panel panel15;
        private PrireRel.ObdeRa.Controls.Panel panel19;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxOthersPresent;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxFatherPresent;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherPresent;

        private PrireRel.ObdeRa.Controls.Label labelPregnancyComments;

        private System.Windows.Forms.Panel panelEstablishingSchemaDetail;
        /// <summary>
        /// Declared internal, like TextBoxClassLevel and several labels below, so other types in
        /// the same assembly can read or set this picker directly instead of going through this
        /// control's members.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDate;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxClassLevel;
        private PrireRel.ObdeRa.Controls.Label label6;
        private PrireRel.ObdeRa.Controls.Label label9;
        private PrireRel.ObdeRa.Controls.Panel panel2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildAlone;
        private PrireRel.ObdeRa.Controls.Label labelClassLevel;
        /// <summary>
        /// This label uses PrireRel.Controls.Label, a different type from the
        /// PrireRel.ObdeRa.Controls.Label used by most other labels here. The same holds for
        /// labelSurveyControl.
        /// </summary>
        internal PrireRel.Controls.Label labelPartners;
        /// <summary>
        /// The partner-contact-after question is a Yes check box, a No check box, and a text box
        /// with its label for who. The Prior group below has the same shape, so a change to one
        /// group usually needs the same change in the other.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label labelWhoPartnerContactAfter;
        private PrireRel.ObdeRa.Controls.TextBox textBoxWhoPartnerContactAfter;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxYesPartnerContactAfter;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNoPartnerContactAfter;

        private PrireRel.ObdeRa.Controls.Label labelWhoPartnerContactPrior;
        private PrireRel.ObdeRa.Controls.TextBox textBoxWhoPartnerContactPrior;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxYesPartnerContactPrior;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNoPartnerContactPrior;

        /// <summary>
        /// Like labelPartners, this label's type lives in PrireRel.Controls rather than
        /// PrireRel.ObdeRa.Controls, so it does not share the ObdeRa label type used by its
        /// neighbours.
        /// </summary>
        private PrireRel.Controls.Label labelSurveyControl;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlFamilyAllergies;
        private PrireRel.ObdeRa.Controls.TextBox textBoxSurveyControlComments;
        internal PrireRel.ObdeRa.Controls.Label labelSurveyControlComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlIncontinence;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlHearing;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlMedicine;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlAllergies;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlFamilyDiseases;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlSmokingInHome;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlAdmissions;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlContactProfessionalGroup;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlRecreationScheme;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlFamily;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlChildDevelopmentObservation;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlVaccination;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlChildHandicaps;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlNoComments;

        private PrireRel.ObdeRa.Controls.Label labelSurvey;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPartnerInformationNoComments;
        private PrireRel.ObdeRa.Controls.Label labelPartnerInformation;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPartnerInformationLanguage;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPartnerInformationMotorFunction;
        private PrireRel.ObdeRa.Controls.TextBox textBoxPartnerInformationComments;
        private PrireRel.ObdeRa.Controls.Label labelPartnerInformationComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPartnerInformationOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPartnerInformationInteraction;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPartnerInformationSchoolReadiness;

        /// <summary>
        /// Each of the following questions has a True, Partly and False check box plus its label.
        /// Nothing in these declarations ties the three together, so whether they exclude each
        /// other depends on event handling, not on the fields themselves.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxTurnToGrownUpsTrue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxTurnToGrownUpsPartly;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxTurnToGrownUpsFalse;
        private PrireRel.ObdeRa.Controls.Label labelTurnToGrownUps;

        private PrireRel.ObdeRa.Controls.CheckBox checkBoxBulliedTrue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxBulliedPartly;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxBulliedFalse;
        private PrireRel.ObdeRa.Controls.Label labelBullied;

        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPopularTrue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPopularPartly;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPopularFalse;
        private PrireRel.ObdeRa.Controls.Label labelPopular;

        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAtLeastOneFriendTrue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAtLeastOneFriendPartly;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAtLeastOneFriendFalse;
        private PrireRel.ObdeRa.Controls.Label labelAtLeastOneFriend;

        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLonerTrue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLonerPartly;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLonerFalse;
        private PrireRel.ObdeRa.Controls.Label labelLoner;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxReferral;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlGrowth;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSurveyControlSight;
        private PrireRel.ObdeRa.Controls.TextBox textBoxChildPotential;
        private PrireRel.ObdeRa.Controls.Label labelBoxChildPotential;
        /// <summary>
        /// These internal caption labels and the internal value labels below can be set by code
        /// elsewhere in the assembly, while the PreSchoolQuestion caption and value labels are
        /// private to this class.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Label labelLastChangedBy;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedBy;
        internal PrireRel.ObdeRa.Controls.Label labelLastChangedDate;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedDate;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolQuestionDocumentedBy;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolQuestionCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolQuestionCreateDateValue;
        private PrireRel.ObdeRa.Controls.Label labelPreSchoolQuestionDocumentedByValue;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedByValue;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedDateValue;
        internal PrireRel.ObdeRa.Controls.Label labelSchemaLastChangedByValue;
        internal PrireRel.ObdeRa.Controls.Label labelSchemaLastChangedDateValue;
        /// <summary>
        /// Private, so only members of this partial class can reach it or the three validating
        /// labels that follow. Those three are named after the present, partner-after and
        /// partner-before groups of check boxes.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label labelValidateClass;
        /// <summary>
        /// Along with the next two labels, this is a private field, so from outside the partial
        /// class it can only be reached through members declared on the class, such as
        /// setValidatingLabels, which the constructor calls.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPartnerAfterLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPartnerBeforeLabel;

        #endregion
    }
}
