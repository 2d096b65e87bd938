/*
 * Holds the controls of a pregnancy schema form as fields of a partial WinForms UserControl, and
 * wires shared check box behaviour when the control is built. The constructor runs
 * InitializeComponent and then init. init calls setValidatingLabels, subscribes one handler,
 * HandleForceSingleChoice, to the CheckedChanged event of eight option check boxes in three
 * groups, and then runs the PreBir and PrePreg CheckedChanged handlers once by hand. Dispose frees
 * the components container before passing on to the base UserControl. Most fields are internal, so
 * other code in the same assembly reads and sets these same control instances.
 */
using System.Drawing.Printing;
using System.Windows.Forms;
using NullableTypes;
using PrireRel.Data;

namespace PrireRel.ObdeRa.Parent.UI.PregnancySchema
{
    public partial class PregnancySchemaLegacyControl : UserControl
    {
        /// <summary>
        /// The control fields are mostly typed with the PrireRel.ObdeRa.Controls wrappers rather
        /// than the plain System.Windows.Forms classes. Each one stays null until
        /// InitializeComponent assigns it, so nothing may touch these fields before that call.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Panel panelTop;
        internal PrireRel.ObdeRa.Controls.DateTimePicker DateTimePickerPersonalRelationPregnancyVisitDate;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationPregnancyCreateDate;
        internal PrireRel.ObdeRa.Controls.Label labelCreator;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyOthersPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyFatherPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyMotherPresent;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancPresent;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyVisitDate;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyVisit;
        internal PrireRel.ObdeRa.Controls.Panel panel8;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationPregnancyPreBirNoComments;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationPregnancyPreBir2;
        internal PrireRel.ObdeRa.Controls.Panel panel3;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyPreBir;
        internal PrireRel.ObdeRa.Controls.Panel panel5;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationPregnancyPrePreg2;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPragnancyPrePregNoCom;
        internal PrireRel.ObdeRa.Controls.Panel panel12;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationPrePreg;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyfamilyNoComments;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyFamily;
        internal PrireRel.ObdeRa.Controls.Panel panelBottom;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPersonalRelationPregnancyConclusion;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyConclusion;
        internal PrireRel.ObdeRa.Controls.Button buttonPersonalRelationPregnancySave;
        /// <summary>
        /// These three fields, panelPregnancySchema, panelPregnancySchemaDetail and
        /// listBoxPregnancySchemas, are among the few typed directly with System.Windows.Forms
        /// classes instead of the PrireRel.ObdeRa.Controls wrappers. Code that expects wrapper
        /// members cannot be used on them.
        /// </summary>
        internal System.Windows.Forms.Panel panelPregnancySchema;
        internal System.Windows.Forms.Panel panelPregnancySchemaDetail;
        internal System.Windows.Forms.ListBox listBoxPregnancySchemas;
        internal PrireRel.ObdeRa.Controls.Button buttonPersonalRelationPregnancyCreate;
        internal PrireRel.ObdeRa.Controls.Panel panel15;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyBirthPlace;
        internal PrireRel.ObdeRa.Controls.Panel panel16;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyContacts;
        internal PrireRel.ObdeRa.Controls.Panel panel20;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationPregnancyCurPreg;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyCurPregNoComments;
        internal PrireRel.ObdeRa.Controls.Panel panel21;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyMotherNoComments;
        internal PrireRel.ObdeRa.Controls.Label labelpersonalRelationPregnangcyMother;
        internal PrireRel.ObdeRa.Controls.Panel panel25;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyExpectations;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyExpectations;
        internal PrireRel.ObdeRa.Controls.Panel panel14;
        internal PrireRel.ObdeRa.Controls.ComboBox ComboBoxPersonalRelationPregnancyBirthPlaceExpected;
        internal PrireRel.ObdeRa.Controls.DateTimePicker DateTimePickerPersonalRelationPregnancyBirthPlaceDate;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationPregnancyBirthPlaceTerm;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyBirthPlaceExpected;
        internal PrireRel.ObdeRa.Controls.Panel panel17;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationPregnancyContactsSocWorker;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyContactsClass;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPersonalRelationPregnancyContactsOthers;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyContactSpecialist;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyContactDoctor;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyContactsMidwife;
        internal PrireRel.ObdeRa.Controls.Panel panel22;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationPregnancyCurPregExperience;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationPregnancyCurPregComplication;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyCurPregOther;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyCurPregComments;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPersonalRelationPregnancyCurPregComments;
        internal PrireRel.ObdeRa.Controls.Panel panel23;
        internal PrireRel.ObdeRa.Controls.TextBox TextBoxPersonalRelationPregnancyMotherComments;
        internal PrireRel.ObdeRa.Controls.Label LabelPersonalRelationPregnancyMotherComments;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyMotherOther;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyMotherSad;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyMotherlAnxious;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyMotherSleep;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyMotherFear;
        internal PrireRel.ObdeRa.Controls.Panel panel24;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalrelationPregnancyExpectationsComments;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPersonalRelationPregnancyExpectationsComments;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyExpectationsForChild;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyExpectationsChildhood;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationExpectationsParentRole;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyExpectationsBreastfeeding;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationExpectationsOther;
        internal PrireRel.ObdeRa.Controls.Panel panel18;
        internal PrireRel.ObdeRa.Controls.Panel panel19;
        internal PrireRel.ObdeRa.Controls.Panel panel26;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyCurPregReferred;
        internal PrireRel.ObdeRa.Controls.Panel panel27;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyMotherRefeered;
        internal PrireRel.ObdeRa.Controls.Panel panel28;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyExperienceRefeered;
        internal PrireRel.ObdeRa.Controls.Panel panel11;
        internal PrireRel.ObdeRa.Controls.Panel panel7;
        /// <summary>
        /// With checkBoxPersonalRelationPregnancyPrePregNA, these two boxes make up the three-box
        /// PrePreg group. init attaches HandleForceSingleChoice to all three.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPrePregNo;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPrePregYes;
        internal PrireRel.ObdeRa.Controls.Panel panel6;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPersonalRelationPregnancyPrePregComments;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyPrePregComments;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPrePregOther;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPrePregMentalCom;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPrePregPhysicalCom;
        internal PrireRel.ObdeRa.Controls.Panel panel4;
        /// <summary>
        /// With CheckBoxPersonalRelationPregnancyPreBirNA, these two boxes make up the three-box
        /// PreBir group that init attaches to HandleForceSingleChoice. The group mixes upper- and
        /// lower-case field names, so searches by name must match the case exactly.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationPregnancyPreBirNo;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationPregnancyPreBirYes;
        internal PrireRel.ObdeRa.Controls.Panel panel2;
        internal PrireRel.ObdeRa.Controls.Panel panel9;
        internal PrireRel.ObdeRa.Controls.Panel panel10;
        internal PrireRel.ObdeRa.Controls.Panel panel13;
        internal PrireRel.ObdeRa.Controls.Panel panel32;
        internal PrireRel.ObdeRa.Controls.Panel panel33;
        internal PrireRel.ObdeRa.Controls.Panel panel34;
        internal PrireRel.ObdeRa.Controls.Panel panel35;
        internal PrireRel.ObdeRa.Controls.Label label2;
        internal PrireRel.ObdeRa.Controls.Panel panel1;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyFamilyChildCare;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyFamilyLostRelative;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyFamilyOther;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyFamilyComments;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPersonalRelationPregnancyFamilyComments;
        /// <summary>
        /// panelPregSchemaMain is another plain System.Windows.Forms.Panel, unlike the wrapper
        /// panels numbered panel1 to panel36 around it.
        /// </summary>
        internal System.Windows.Forms.Panel panelPregSchemaMain;
        internal PrireRel.ObdeRa.Controls.Panel panel29;
        internal PrireRel.ObdeRa.Controls.Panel panel30;
        internal PrireRel.ObdeRa.Controls.Panel panel31;
        internal PrireRel.ObdeRa.Controls.Label label3;
        internal PrireRel.ObdeRa.Controls.Panel panel36;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPersonalRelationPregnancyPreBirComments;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyPreBirComments;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPreBirOther;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPreBirComplications;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPreBirHasLostChild;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyContactsOthers;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyFamilyRefeered;
        internal PrireRel.ObdeRa.Controls.Label labelPersonalRelationPregnancyCreationDateValue;
        /// <summary>
        /// These two NA boxes are the third member of the PrePreg and PreBir groups respectively.
        /// Each is subscribed to HandleForceSingleChoice alongside its Yes and No partners.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyPrePregNA;
        internal PrireRel.ObdeRa.Controls.CheckBox CheckBoxPersonalRelationPregnancyPreBirNA;
        /// <summary>
        /// The validating labels are private, unlike most controls here, so only this class can
        /// reach them. setValidatingLabels is the first call in init, which places its work ahead
        /// of any handler subscription or forced handler run.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        /// <summary>
        /// An ErrorProvider is a standard WinForms component that shows an error icon and message
        /// next to a chosen control. It is declared here alongside the private validating labels.
        /// </summary>
        private System.Windows.Forms.ErrorProvider pregnancyErrorProvider;
        private PrireRel.ObdeRa.Controls.Label validatingPrePregLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPregPreBirth2Label;
        private PrireRel.ObdeRa.Controls.Label validatingPregPreBirthLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPrePreg2Label;
        private PrireRel.ObdeRa.Controls.Label validatingPregContactsLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPregFamilyLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPregExpecLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPregMotherLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPregCurPregLabel;
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        /// <summary>
        /// The Home and Clinic boxes form the third group wired to HandleForceSingleChoice. It is a
        /// two-box group, so the handler cannot assume three options per group.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyBirthPlaceHome;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyBirthPlaceClinic;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyFamilySpecialCircumstances;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxPersonalRelationPregnancyFamilyNetwork;
        /// <summary>
        /// This container is the only object Dispose releases directly. If it is null, Dispose
        /// skips it and calls only the base implementation.
        /// </summary>
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// This is a plain bool field with no initializer, so it starts as false for every new
        /// instance.
        /// </summary>
        private bool skipCheckBoxHandlers;

        /// <summary>
        /// The order inside the constructor matters. init reads the check box fields to subscribe
        /// handlers, and those fields are null until InitializeComponent assigns them. Swapping the
        /// two calls would throw a NullReferenceException on the first subscription.
        /// </summary>
        public PregnancySchemaLegacyControl()
        {
            InitializeComponent();
            init();
        }

        /// <summary>
        /// Sets up behaviour the designer fields do not carry. Labels come first, then the eight
        /// event subscriptions, and finally two handler runs that bring the form into line with the
        /// check boxes' state at construction.
        /// </summary>
        private void init()
        {
            setValidatingLabels();
            // One handler instance serves all eight boxes across the PrePreg, PreBir and
            // BirthPlace groups, so the sender argument is its only way to tell which box changed.
            // Subscribing here rather than in InitializeComponent means any Checked changes made
            // during InitializeComponent do not reach this handler.
            checkBoxPersonalRelationPregnancyPrePregYes.CheckedChanged += HandleForceSingleChoice;
            checkBoxPersonalRelationPregnancyPrePregNo.CheckedChanged += HandleForceSingleChoice;
            checkBoxPersonalRelationPregnancyPrePregNA.CheckedChanged += HandleForceSingleChoice;
            CheckBoxPersonalRelationPregnancyPreBirYes.CheckedChanged += HandleForceSingleChoice;
            CheckBoxPersonalRelationPregnancyPreBirNo.CheckedChanged += HandleForceSingleChoice;
            CheckBoxPersonalRelationPregnancyPreBirNA.CheckedChanged += HandleForceSingleChoice;
            checkBoxPersonalRelationPregnancyBirthPlaceHome.CheckedChanged += HandleForceSingleChoice;
            checkBoxPersonalRelationPregnancyBirthPlaceClinic.CheckedChanged += HandleForceSingleChoice;
            // Both handlers are called directly with a null sender and null event args, so they
            // run once before any user click. Whatever they do must therefore work without a
            // sender or e. Because this runs after the subscriptions above, any Checked change
            // these handlers make on a grouped box also raises HandleForceSingleChoice.
            CheckBoxPersonalRelationPregnancyPreBir_CheckedChanged(null, null);
            CheckBoxPersonalRelationPregnancyPrePreg_CheckedChanged(null, null);
        }

        /// <summary>
        /// This follows the standard dispose pattern. When disposing is false, the call comes from
        /// the finalizer path, where other managed objects may already be finalized, so components
        /// is left alone.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // base.Dispose runs on both paths and after components is released, so the
            // UserControl's own teardown always happens even when components is null.
            base.Dispose(disposing);
        }
    }
}
