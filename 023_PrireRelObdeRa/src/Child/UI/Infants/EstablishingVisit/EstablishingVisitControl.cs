/*
 * Declares a Windows Forms user control for an establishing visit: labels, panels, check boxes,
 * comment text boxes, a hospital combo box, a date picker, a save button, an error provider and a
 * set of validating labels. The class is partial, and this part holds only the control fields, the
 * constructor and Dispose. Construction runs in a fixed order: InitializeComponent, then
 * setValidatingLabels, then labelA1 takes its text from SchemaUIHelper.SchemaTextA1. Dispose
 * releases the components container only when the control is disposed explicitly, and it always
 * hands on to the base UserControl.
 */
#region Namespaces

using System.ComponentModel;
using System.Windows.Forms;

using PrireRel.ObdeRa;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;

#endregion Namespaces

namespace PrireRel.ObdeRa.Child.UI.Infants.EstablishingVisit
{
    /// <summary>
    /// Summary description for EstablishingVisitControl.
    /// </summary>
    public partial class EstablishingVisitControl : System.Windows.Forms.UserControl
    {
        #region Fields

        
        /// <summary>
        /// The constructor overwrites this label's text as its last step, so any text given to it
        /// earlier during construction does not survive.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label labelA1;
        private PrireRel.ObdeRa.Controls.Label label2;
        private PrireRel.ObdeRa.Controls.Label label3;
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        /// <summary>
        /// panelMid and panelDetail are typed as the standard System.Windows.Forms.Panel, while the
        /// other panels here use PrireRel.ObdeRa.Controls.Panel.
        /// </summary>
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.Panel panel5;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Panel panel3;
        private PrireRel.ObdeRa.Controls.Panel panel6;
        private PrireRel.ObdeRa.Controls.Panel panel7;
        private PrireRel.ObdeRa.Controls.Label label4;
        private PrireRel.ObdeRa.Controls.Label label10;
        private PrireRel.ObdeRa.Controls.Panel panelBirthPlaceLeft;
        private PrireRel.ObdeRa.Controls.Panel panel4;
        private PrireRel.ObdeRa.Controls.Panel panelExaminationsLeft;
        private PrireRel.ObdeRa.Controls.Panel panelExaminationsMiddle;
        private PrireRel.ObdeRa.Controls.Label label13;
        private PrireRel.ObdeRa.Controls.Panel panel13;
        private PrireRel.ObdeRa.Controls.Panel panel14;
        private PrireRel.ObdeRa.Controls.Panel panel15;
        private PrireRel.ObdeRa.Controls.Panel panel18;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.Panel panel23;
        private PrireRel.ObdeRa.Controls.Panel panel24;
        private PrireRel.ObdeRa.Controls.Panel panel25;
        private PrireRel.ObdeRa.Controls.Panel panel27;
        private PrireRel.ObdeRa.Controls.Panel panel28;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private PrireRel.ObdeRa.Controls.Label label19;
        private PrireRel.ObdeRa.Controls.Label label23;
        private PrireRel.ObdeRa.Controls.Label label24;
        private PrireRel.ObdeRa.Controls.Label label25;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxOthersPresent;
        /// <summary>
        /// These are internal rather than private, so other code in the same assembly can read or
        /// set them directly. The same holds for checkBoxExaminationsIA,
        /// textBoxExaminationComments, comboBoxHospitals and simpleDateTimePickerVisitationDate, so
        /// renaming or retyping any of them can break callers outside this class.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFatherPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherPresent;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPregnancyOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPregnancyParents;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPregnancyComplications;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignalsIA;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildIA;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNutritionIA;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxExaminationsIA;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxBirthIA;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPregnancyIA;
        private PrireRel.ObdeRa.Controls.TextBox textBoxBirthComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxBirthOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxBirthComplications;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxBirthParents;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignOutOver6days;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignOut4_6days;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignOut2_3days;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignOut24hr;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignOut6hr;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLaborAtHome;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLaborOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLaborClinic;
        private PrireRel.ObdeRa.Controls.TextBox textBoxNutritionComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNutritionOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNutritionEatingDisorder;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNutritionSupplementMME;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxExaminationComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignalReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNutritionReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxExaminationReferred;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxNutritionOnlyMME;
        private PrireRel.ObdeRa.Controls.TextBox textBoxSignalComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignalOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignalIrritable;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignalCrying;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignalSleep;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSignalDayRythm;
        private PrireRel.ObdeRa.Controls.Label labelPregnancyComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxPregnancyComments;
        private PrireRel.ObdeRa.Controls.Label labelEstablishingVisitationDocumentedBy;
        private PrireRel.ObdeRa.Controls.Label labelctrlEstablishingVisitationCreateDateValue;
        private PrireRel.ObdeRa.Controls.Label labelEstablishingVisitationDocumentedByValue;
        /// <summary>
        /// The combo box is internal, so code outside this class but within the assembly can set or
        /// read the selected hospital.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxHospitals;
        private System.Windows.Forms.Panel panelDetail;
        private PrireRel.ObdeRa.Controls.Label labelctrlEstablishingVisitationCreateDate;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildActivities;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildCare;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxParentChildSignals;
        private PrireRel.ObdeRa.Controls.Label labelParentChildComments;
        private PrireRel.ObdeRa.Controls.TextBox textBoxParentChildComments;
        private PrireRel.ObdeRa.Controls.Label labelBoxSignalsIA;
        private PrireRel.ObdeRa.Controls.Label labelHospitals;
        private PrireRel.ObdeRa.Controls.Label labelBirthPlace;
        private PrireRel.ObdeRa.Controls.Label labelBoxNutritionIA;
        private PrireRel.ObdeRa.Controls.Label labelExaminationsIA;
        private PrireRel.ObdeRa.Controls.Label labelParentChildIA;
        private PrireRel.ObdeRa.Controls.Label labelBoxBirthIA;
        private PrireRel.ObdeRa.Controls.Label labelBirthComments;
        /// <summary>
        /// The visit date picker uses the project's SimpleDateTimePicker type rather than the
        /// standard DateTimePicker, and it is internal like the other externally reachable fields.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDate;

        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        /// <summary>
        /// A standard ErrorProvider shows an error icon with a tooltip message beside each control
        /// it has been given an error for.
        /// </summary>
        private System.Windows.Forms.ErrorProvider establishingVisSchemaErrorProvider;

        /// <summary>
        /// The constructor calls setValidatingLabels immediately after InitializeComponent.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label validatingPresentLabel;
        private PrireRel.ObdeRa.Controls.Label validatingBirthLabel;
        private PrireRel.ObdeRa.Controls.Label validatingPregnancytLabel;
        private PrireRel.ObdeRa.Controls.Label validatingExaminationsIALabel;
        private PrireRel.ObdeRa.Controls.Label validatingBirthplaceLabel;
        private PrireRel.ObdeRa.Controls.Label validatingSignalsIALabel;
        private PrireRel.ObdeRa.Controls.Label validatingNutritionIALabel;
        private PrireRel.ObdeRa.Controls.Label validatingChildIALabel;

        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components;
        #endregion Fields 

        #region Constructors (1)

        /// <summary>
        /// The order of steps matters. InitializeComponent must run first, because the two later
        /// steps dereference control fields. labelA1 must already be non-null when its Text is
        /// assigned, or a NullReferenceException is thrown.
        /// </summary>
        public EstablishingVisitControl()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();

            // This runs after the designer setup and before labelA1's text is set, so it can use
            // controls that InitializeComponent created.
            setValidatingLabels();

            // The text comes from a static member of SchemaUIHelper rather than from designer
            // values, and it replaces whatever text labelA1 held after the earlier steps.
            this.labelA1.Text = SchemaUIHelper.SchemaTextA1;
        }

        #endregion Constructors 

        #region Methods (1)



        #region Dispose

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // disposing is true when the call comes through Dispose() and false when it comes from
            // a finalizer. Managed objects such as the container are touched only in the first
            // case, because during finalization they may already have been finalized.
            if (disposing)
            {
                // The null check avoids a NullReferenceException when the container was never
                // assigned.
                if (components != null)
                {
                    // Disposing the container releases the components registered in it.
                    components.Dispose();
                }
            }
            // This call sits outside the if, so UserControl's own cleanup runs whether disposing
            // is true or false.
            base.Dispose(disposing);
        }

        #endregion


        #endregion Methods 
    }
}
