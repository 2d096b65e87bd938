namespace PrireRel.ObdeRa.Child.UI.HealthChart
{
    public partial class HealthChartControl : System.Windows.Forms.UserControl
    {
        #region Component Designer generated code

        #region Component Designer generated code

        #region Component Designer generated code

        #region Component Designer generated code

        private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPanelTab1Left;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxSick;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxMedicExaminations;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxVacci;
        private PrireRel.ObdeRa.Controls.Label label2;
        private PrireRel.ObdeRa.Controls.Label label3;
        private PrireRel.ObdeRa.Controls.Label label4;
        private PrireRel.ObdeRa.Controls.Label label5;
        private PrireRel.ObdeRa.Controls.Label label6;
        private PrireRel.ObdeRa.Controls.Label label7;
        private PrireRel.ObdeRa.Controls.Label label8;
        private PrireRel.ObdeRa.Controls.Label label9;
        private PrireRel.ObdeRa.Controls.Label label10;
        internal PrireRel.ObdeRa.Controls.Button buttonCreateIllness;
        internal PrireRel.ObdeRa.Controls.Button buttonCreateHospitalisation;
        internal PrireRel.ObdeRa.Controls.ListView listViewIllness;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002A;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002E;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002F;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002B;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002C;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002D;
        internal ControlHolder controlHolderHospitalisation;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxNote;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxNote;
        public PrireRel.ObdeRa.Controls.Button buttonSave;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxVaccinationsOthersWhich;
        private System.ComponentModel.IContainer components = null;
        private PrireRel.ObdeRa.Controls.Label label99;

        #endregion
        public PrireRel.ObdeRa.Controls.Button buttonCancel;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxVaccinationsOthers;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxVaccinationReactions;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVaccinationReactionsDate1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVaccinationReactionsDate2;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVaccinationReactionsDate3;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVaccinationReactionsDate4;

        #endregion

        internal PrireRel.ObdeRa.Controls.Label LabelHealthChangeByHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthChangeBy;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthChangDateToDay;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthChangeDate;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthCreateDateToDay;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthCreateDate;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthCreateByHealthVisitor;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthCeateBy;

        #endregion

        #region CheckboxNextTabTest

        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;

        #endregion
        internal PrireRel.ObdeRa.Controls.Button buttonRemoveIllness;
        internal PrireRel.ObdeRa.Controls.Button buttonRemoveHospitalisation;
        private PrireRel.ObdeRa.Person.DL.PersonDataManager pdm = (PrireRel.ObdeRa.Person.DL.PersonDataManager)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager;
        #region Component Designer generated code

        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExamination1Week;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExamination5Weeks;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExamination5Months;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExamination12Months;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExamination2Years;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExamination3Years;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExamination4Years;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExamination5Years;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoMedicalExaminationMother8Weeks;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002A;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002B;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002C;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002D;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002E;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002F;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002G;

        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002G;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002J;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002I;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoSksCodeTmsadb002H;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002J;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002I;
        internal PrireRel.ObdeRa.Controls.Label labelSKSCodeTMSADB002H;
        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerIllnessDate;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxIllnessDescription;
        private PrireRel.ObdeRa.Controls.Label label11;
        private PrireRel.ObdeRa.Controls.Label label1;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxAllergy;
        #endregion

        internal PrireRel.ObdeRa.Controls.DateTimePicker dateTimePickerHospitalisationDate;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHospitalisationDescription;
        private PrireRel.ObdeRa.Controls.Label label12;
        private PrireRel.ObdeRa.Controls.Label label14;
        internal PrireRel.ObdeRa.Controls.Label label22;
        internal PrireRel.ObdeRa.Controls.Label label23;
        internal PrireRel.ObdeRa.Controls.Label label25;
        internal PrireRel.ObdeRa.Controls.Label label27;
        internal PrireRel.ObdeRa.Controls.Label label33;
        #region Component Designer generated code
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxVacc;
        #endregion

        private PrireRel.ObdeRa.Controls.Label label44;
        internal PrireRel.ObdeRa.Controls.Label label41;
        internal PrireRel.ObdeRa.Controls.Label label42;
        internal PrireRel.ObdeRa.Controls.Label label43;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxMedicalExaminationHearing;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxMedicalExaminationPKU;
        private PrireRel.ObdeRa.Controls.Label label40;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox2;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox7;
        internal PrireRel.ObdeRa.Controls.CheckBoxYesNo CheckBoxYesNoChildMedicine;
        private PrireRel.ObdeRa.Controls.Label label49;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxChildMedicineDescription;
        private PrireRel.ObdeRa.Controls.Label label47;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox4;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox3;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxHospitalizedWithinTwoWeeks;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxHospitalizedNeonatal;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxHospitalizedMaternityHall;
        private PrireRel.ObdeRa.Controls.Label label48;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxOtherExam;
        private PrireRel.ObdeRa.Controls.TabControl tabControlMain;
        private System.Windows.Forms.TabPage tabPageHealth;
        private System.Windows.Forms.TabPage tabPageDoctor;
        private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPanelTab2Right;
        private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPanelTab2Left;
        private System.Windows.Forms.TabPage tabPageTemp;
        private System.Windows.Forms.ColumnHeader columnHeader1;
        private System.Windows.Forms.ColumnHeader columnHeader2;
        internal PrireRel.ObdeRa.Controls.ListView listViewHospitalisation;
        private System.Windows.Forms.ColumnHeader columnHeaderHospitalDate;
        private System.Windows.Forms.ColumnHeader columnHeaderHospitalReason;
        private PrireRel.ObdeRa.Controls.Panel panel1;
        internal PrireRel.ObdeRa.Controls.Button buttonEditIllness;
        private System.Windows.Forms.ColumnHeader columnHeaderHospitalAge;
        private System.Windows.Forms.ColumnHeader columnHeaderAge;

        // allergy/disabilities controls
        internal YesNoStrip yesNoStripAllergiesSiblings;
        internal YesNoStrip yesNoStripAllergiesChild;
        internal YesNoStrip yesNoStripAllergiesMother;
        internal YesNoStrip yesNoStripAllergiesFather;
        internal YesNoStrip yesNoStripDisabilitiesAndMalformationsSiblings;
        internal YesNoStrip yesNoStripDisabilitiesAndMalformationsFather;
        internal PrireRel.ObdeRa.Controls.Label label13;
        internal PrireRel.ObdeRa.Controls.Label label15;
        internal PrireRel.ObdeRa.Controls.Label label16;
        internal PrireRel.ObdeRa.Controls.Label label17;
        internal YesNoStrip yesNoStripDisabilitiesAndMalformationsChild;
        internal YesNoStrip yesNoStripDisabilitiesAndMalformationsMother;

        private PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionMedicalExaminationFollowProgramTwelve;
        private PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionMedicalExaminationFollowProgramFive;
        private PrireRel.ObdeRa.Controls.YesNoDescription yesNoDescriptionMedicalExaminationFollowProgramZero;


        #endregion
        public HealthChartControl()
        {
            InitializeComponent();
            tabControlMain.TabPages.Remove(this.tabPageTemp);
            tabControlMain.SelectedIndex = 0;

            // single focus on allergy/disability controls
            singleFocusChanged(null, 0);
            yesNoStripDisabilitiesAndMalformationsChild.SingleFocusChanged +=
                new YesNoStrip.SingleFocusEventHandler(singleFocusChanged);
            yesNoStripDisabilitiesAndMalformationsMother.SingleFocusChanged +=
                new YesNoStrip.SingleFocusEventHandler(singleFocusChanged);
            yesNoStripDisabilitiesAndMalformationsFather.SingleFocusChanged +=
                new YesNoStrip.SingleFocusEventHandler(singleFocusChanged);
            yesNoStripDisabilitiesAndMalformationsSiblings.SingleFocusChanged +=
                new YesNoStrip.SingleFocusEventHandler(singleFocusChanged);
            yesNoStripAllergiesChild.SingleFocusChanged +=
                new YesNoStrip.SingleFocusEventHandler(singleFocusChanged);
            yesNoStripAllergiesMother.SingleFocusChanged +=
                new YesNoStrip.SingleFocusEventHandler(singleFocusChanged);
            yesNoStripAllergiesFather.SingleFocusChanged +=
                new YesNoStrip.SingleFocusEventHandler(singleFocusChanged);
            yesNoStripAllergiesSiblings.SingleFocusChanged +=
                new YesNoStrip.SingleFocusEventHandler(singleFocusChanged);


            ctrlCheckBoxYesNoChildMedicine_ValueChanged(null, null);
        }

        private void singleFocusChanged(YesNoStrip sender, int control)
        {
            yesNoStripDisabilitiesAndMalformationsChild.SetFocusOnly(control);
            yesNoStripDisabilitiesAndMalformationsMother.SetFocusOnly(control);
            yesNoStripDisabilitiesAndMalformationsFather.SetFocusOnly(control);
            yesNoStripDisabilitiesAndMalformationsSiblings.SetFocusOnly(control);

            yesNoStripAllergiesChild.SetFocusOnly(control);
            yesNoStripAllergiesMother.SetFocusOnly(control);
            yesNoStripAllergiesFather.SetFocusOnly(control);
            yesNoStripAllergiesSiblings.SetFocusOnly(control);
        }


        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }


}
