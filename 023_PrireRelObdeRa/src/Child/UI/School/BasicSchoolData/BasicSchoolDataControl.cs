/*
 * Declares part of a Windows Forms user control that holds the widgets of a child's basic school
 * data form: layout panels, section titles and captions, Yes/No check boxes, free-text boxes, date
 * pickers, a save button and a GUIWatcher. The fields have no initializers, so each one is null
 * until it is assigned. The constructor's call to InitializeComponent is the only step here that
 * runs before any field can be used. Dispose releases the components container and then defers to
 * the UserControl base, which also disposes the control's child controls.
 */
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.ObdeRa.Child;
using PrireRel.ObdeRa.Child.UI.School;
using PrireRel.ObdeRa.Controls;
using System.Security;
using PrireRel.ObdeRa.Child.UI.School.BasicSchoolData;
using System.Drawing.Printing;

namespace PrireRel.ObdeRa.Child.UI.School.BasicSchoolData
{
    public partial class BasicSchoolDataControl : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// panelMid is a plain System.Windows.Forms.Panel, but panelTop and panelBottom use the
        /// PrireRel.ObdeRa.Controls.Panel type, so members that only that type has are not
        /// available on panelMid.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private PrireRel.ObdeRa.Controls.Panel panel17;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private System.Windows.Forms.Panel panelEstablishingSchemaDetail;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Panel panel1;
        private PrireRel.ObdeRa.Controls.Label label6;
        private PrireRel.ObdeRa.Controls.Panel panel2;
        private PrireRel.ObdeRa.Controls.Panel panel7;
        private PrireRel.ObdeRa.Controls.Panel panel12;
        private PrireRel.ObdeRa.Controls.Panel panel10;
        private PrireRel.ObdeRa.Controls.Panel panel8;
        private PrireRel.ObdeRa.Controls.Label labelBasicSchoolDataTitle;
        /// <summary>
        /// textBoxClassLevel is internal rather than private, so any code in the same assembly can
        /// read or set it directly. Renaming it or narrowing its access can break that code.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxClassLevel;
        private PrireRel.ObdeRa.Controls.Label labelClassLevel;
        /// <summary>
        /// Section titles use the PrireRel.Controls label type, while field captions use the
        /// PrireRel.ObdeRa.Controls one.
        /// </summary>
        private PrireRel.Controls.Label labelParentsHeightTitle;
        private PrireRel.Controls.Label labelMedicineTitle;
        /// <summary>
        /// The handicaps and diseases group follows the same layout as the allergy and medicine
        /// groups: Yes and No check boxes, a "which" text box, and a ChangedStatus check box paired
        /// with three numbered date pickers.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxHandicapDiseasesChangedStatus;
        private PrireRel.ObdeRa.Controls.TextBox textBoxChildHandicapDiseasesWhich;
        private PrireRel.ObdeRa.Controls.Label labelcheckBoxChildHandicapDiseasesWhich;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildHandicapDiseasesNo;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildHandicapDiseasesYes;
        private PrireRel.Controls.Label labelChildHandicapsAndDiseasesTitle;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildEczemaNo;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildEczemaYes;
        private PrireRel.ObdeRa.Controls.Label labelChildEczema;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildAllergyChangedStatus;
        /// <summary>
        /// Only the allergy group has a third answer, DoNotKnow, besides Yes and No. Code that
        /// loops over the groups cannot assume every group has exactly two answer boxes.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildAllergyDoNotKnow;
        private PrireRel.ObdeRa.Controls.TextBox textBoxChildAllergyWhich;
        private PrireRel.ObdeRa.Controls.Label labelChildAllergyWhich;
        private PrireRel.ObdeRa.Controls.Label labelChildAllergy;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildAllergyYes;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildAllergyNo;
        private PrireRel.Controls.Label labelAllergyTitle;
        private PrireRel.ObdeRa.Controls.Label labelLivesWithSmokingParents;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesWithSmokingParentsYes;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesWithSmokingParentsNo;
        private PrireRel.Controls.Label labelSmokingTitle;
        /// <summary>
        /// Custody has no Yes/No pair. Its answers are three separate check boxes, Father, Mother
        /// and Joint, plus a ChangedStatus box with its own three dates.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCustodyChangedStatus;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCustodyFather;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCustodyMother;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCustodyJoint;
        /// <summary>
        /// The lives-at group has six answer check boxes. Only the Other choice has a matching
        /// free-text field, textBoxLivesAtOtherWho, which is declared last in this list.
        /// </summary>
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesAtChangedFamilyStatus;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesAtOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesAtJoinedFamily;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesAtMotherAndFatherInTurn;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesAtFather;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesAtMother;
        private PrireRel.ObdeRa.Controls.Label labelLivesAt;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLivesAtBothBiologicalParents;
        private PrireRel.Controls.Label labelFamilyStatusAndCustodyTitle;
        private PrireRel.Controls.Label labelChildRecreationSchemeTitle;
        private PrireRel.ObdeRa.Controls.TextBox textBoxRecreationSchemeWhich;
        private PrireRel.ObdeRa.Controls.Label labelRecreationSchemeWhich;
        private PrireRel.ObdeRa.Controls.Label labelChildRecreationScheme;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxRecreationSchemeYes;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxRecreationSchemeNo;
        private PrireRel.ObdeRa.Controls.Label labelHeightMother;
        private PrireRel.ObdeRa.Controls.Label labelChildGetsMedicineRegularly;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildGetsMedicineRegularlyChangedStatus;
        private PrireRel.ObdeRa.Controls.TextBox textBoxChildGetsMedicineRegularlyWhich;
        private PrireRel.ObdeRa.Controls.Label labelChildGetsMedicineRegularlyWhich;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildGetsMedicineRegularlyNo;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxChildGetsMedicineRegularlyYes;
        /// <summary>
        /// Five ChangedStatus check boxes each have exactly three date pickers, numbered 1 to 3:
        /// family status, custody, allergy, handicaps and diseases, and regular medicine. The limit
        /// of three comes from these separate field declarations, not from a collection, so adding
        /// a fourth date means adding a field to each group.
        /// </summary>
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerLivesAtChangedFamilyStatus1;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerLivesAtChangedFamilyStatus2;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerLivesAtChangedFamilyStatus3;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerCustodyChangedStatus1;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerCustodyChangedStatus2;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerCustodyChangedStatus3;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerChildAllergyChangedStatus1;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerChildAllergyChangedStatus2;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerChildAllergyChangedStatus3;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerHandicapDiseasesChangedStatus1;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerHandicapDiseasesChangedStatus2;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerHandicapDiseasesChangedStatus3;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus1;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus2;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerChildGetsMedicineRegularlyChangedStatus3;
        /// <summary>
        /// Both parents' heights are stored in text boxes, not numeric controls, so any code that
        /// reads them gets raw text and must parse it itself.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHeightFather;
        private PrireRel.ObdeRa.Controls.Label labelHeightFather;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHeightMother;
        /// <summary>
        /// These eight internal labels come in pairs, a caption and a Value label, for created by,
        /// created date, changed by and changed date. Unlike the other fields their names start
        /// with a capital L, and code elsewhere in the assembly may refer to them by these exact
        /// names.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Label LabelSchoolBasicDataChangedBy;
        internal PrireRel.ObdeRa.Controls.Label LabelSchoolBasicDataChangedDate;
        internal PrireRel.ObdeRa.Controls.Label LabelSchoolBasicDataCreatedDate;
        internal PrireRel.ObdeRa.Controls.Label LabelSchoolBasicDataCreatedBy;
        internal PrireRel.ObdeRa.Controls.Label LabelSchoolBasicDataCreatedByValue;
        internal PrireRel.ObdeRa.Controls.Label LabelSchoolBasicDataCreatedDateValue;
        internal PrireRel.ObdeRa.Controls.Label LabelSchoolBasicDataChangedByValue;
        internal PrireRel.ObdeRa.Controls.Label LabelSchoolBasicDataChangedDateValue;
        private PrireRel.ObdeRa.Controls.TextBox textBoxLivesAtOtherWho;

        /// <summary> 
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Takes no arguments, so every setting on the child controls comes from
        /// InitializeComponent or from code that runs after construction.
        /// </summary>
        public BasicSchoolDataControl()
        {
            // This call must come before anything touches the fields above. Until then they are
            // all null, and any access to them throws NullReferenceException.
            InitializeComponent();
        }

        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // When disposing is false, managed objects are left alone. If nothing was ever stored
            // in components, there is nothing to release here.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The base call runs on both paths, so the UserControl's own window handle and child
            // controls are released even when components is null.
            base.Dispose(disposing);
        }
    }
}
