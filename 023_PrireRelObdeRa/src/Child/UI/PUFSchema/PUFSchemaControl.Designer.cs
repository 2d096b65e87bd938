using System;
using System.Drawing;
using System.Windows.Forms;
using PrireRel.Controls;
using PrireRel.General;
using PrireRel.ObdeRa.Child.BM.BirthInformation;
using PrireRel.ObdeRa.Child.BM.PUFSchema;
using PrireRel.ObdeRa.Child.DL;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.PUFSchema
{
    public class PUFSchemaControl : System.Windows.Forms.UserControl
    {
        private System.ComponentModel.IContainer components;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private System.Windows.Forms.Panel panelMid;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Panel panelTop;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationonDate;
        private PrireRel.ObdeRa.Controls.Label labelCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelSchemaTitle;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreator;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreatorValue;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreateDateValue;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxComments;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private System.Windows.Forms.Panel panelDetail;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        private PrireRel.ObdeRa.Controls.Label labelValidationHeader;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        private PUFSchemaQuestion pufSchemaQuestionSleepRythm;
        private PUFSchemaQuestion pufSchemaQuestionSleepIn;
        private PUFSchemaQuestion pufSchemaQuestionSleepConnected;
        private PrireRel.ObdeRa.Controls.Panel panelTitleSleep;
        private PrireRel.ObdeRa.Controls.Label labelTitleSleep;
        private PrireRel.ObdeRa.Controls.Label labelPoints1;
        private PrireRel.ObdeRa.Controls.Panel panelTitleFood;
        private PrireRel.ObdeRa.Controls.Label labelTitleFood;
        private PrireRel.ObdeRa.Controls.Label label3;
        private PUFSchemaQuestion pufSchemaQuestionFoodAppetite;
        private PUFSchemaQuestion pufSchemaQuestionFoodSmall;
        private PrireRel.ObdeRa.Controls.Label labelInstructions;
        private WELDAZO.Controls.Panel panelBirthday;
        private PrireRel.ObdeRa.Controls.Panel panelSubInfo;
        private PrireRel.ObdeRa.Controls.Label label4;
        private PrireRel.ObdeRa.Controls.Label labelBirthday;
        private PUFSchemaQuestion pufSchemaQuestionFoodThrowsUp;
        private PUFSchemaQuestion pufSchemaQuestionFoodReject;
        private WELDAZO.Controls.Panel panelAgeCorrected;
        private PrireRel.ObdeRa.Controls.Label labelAgeCorrectedForGA;
        private WELDAZO.Controls.Panel panelAgeAtExamination;
        private PrireRel.ObdeRa.Controls.Label labelAgeAtExamination;
        private WELDAZO.Controls.Panel panelGA;
        private PrireRel.ObdeRa.Controls.Label labelGA;
        private PUFSchemaQuestion pufSchemaQuestionEmotionHappy;
        private PrireRel.ObdeRa.Controls.Panel panelTitelEmotional;
        private PrireRel.ObdeRa.Controls.Label label5;
        private PrireRel.ObdeRa.Controls.Label label6;
        private PUFSchemaQuestion pufSchemaQuestionEmotionCries;
        private PUFSchemaQuestion pufSchemaQuestionEmotionAnnoyed;
        private PUFSchemaQuestion pufSchemaQuestionEmotionTonedDown;
        private PrireRel.ObdeRa.Controls.Panel panelTitleInterest;
        private PrireRel.ObdeRa.Controls.Label labelInterest;
        private PrireRel.ObdeRa.Controls.Label label8;
        private PUFSchemaQuestion pufSchemaQuestionCuriousExplore;
        private PUFSchemaQuestion pufSchemaQuestionAttentionFocus;
        private PrireRel.ObdeRa.Controls.Panel panelTitleAttention;
        private PrireRel.ObdeRa.Controls.Label labelTitleAttention;
        private PrireRel.ObdeRa.Controls.Label label9;
        private PUFSchemaQuestion pufSchemaQuestionAttentionLock;
        private PrireRel.ObdeRa.Controls.Panel panelTitleLanguage;
        private PrireRel.ObdeRa.Controls.Label labelTitleLanguage;
        private PUFSchemaQuestion pufSchemaQuestionLanguageExpression;
        private PUFSchemaQuestion pufSchemaQuestionLanguageUnderstanding;
        private PUFSchemaQuestion pufSchemaQuestionCommunicationSelective;
        private PUFSchemaQuestion pufSchemaQuestionCommunicationBody;
        private PUFSchemaQuestion pufSchemaQuestionCommunicationTogether;
        private PUFSchemaQuestion pufSchemaQuestionCommunicationMutual;
        private PUFSchemaQuestion pufSchemaQuestionCommunicationInterest;
        private PUFSchemaQuestion pufSchemaQuestionCommunicationSmile;
        private PUFSchemaQuestion pufSchemaQuestionCommunicationEye;
        private PrireRel.ObdeRa.Controls.Panel panelTitleCommunication;
        private PrireRel.ObdeRa.Controls.Label labelTitleCommunication;
        private PrireRel.ObdeRa.Controls.Label label11;
        private PUFSchemaQuestion pufSchemaQuestionMotorImpulsive;
        private PUFSchemaQuestion pufSchemaQuestionMotorExtendedActivity;
        private PUFSchemaQuestion pufSchemaQuestionMotorLowActivity;
        private PrireRel.ObdeRa.Controls.Panel panelTitleMotor;
        private PrireRel.ObdeRa.Controls.Label labelTitleMotor;
        private PrireRel.ObdeRa.Controls.Label label10;
        private PUFSchemaQuestion pufSchemaQuestionMotorDevelopment;
        private PUFSchemaQuestion pufSchemaQuestionAttentionDisturbed;
        private PrireRel.ObdeRa.Controls.Panel panelComment;
        private PrireRel.ObdeRa.Controls.Label labelVisitationDate;
        private PrireRel.ObdeRa.Controls.Label labelValidatingComments;
        private PrireRel.ObdeRa.Controls.Label label1;
        private PrireRel.ObdeRa.Controls.Label labelWarning;
        public bool IsAnyQuestionAnsweredANotNormalAnswer
        {
            get
            {
                foreach (Control c in UIHelper.GetAllSubControlsByType(this, typeof(PUFSchemaQuestion)))
                    if (((PUFSchemaQuestion) c).AnsweredANotNormalAnswer)
                        return true;
                return false;
            }
        }
        private string GenerateListOfNotNormalAnswers()
        {
            var sb = new System.Text.StringBuilder();
            foreach (PUFSchemaQuestion pufSchemaQuestion in UIHelper.GetAllSubControlsByType(this, typeof (PUFSchemaQuestion))){
                if (pufSchemaQuestion.AnsweredANotNormalAnswer){
                    bool yesno = (pufSchemaQuestion.Answer == PUFSchemaDataObject.Answers.Yes ? true : false);
                    var answerAsString = (yesno == true ? "Ja" : "Nej");
                    sb.AppendLine(pufSchemaQuestion.Title + " - " + pufSchemaQuestion.Description + ": " + answerAsString);
                }
            }
            return sb.ToString();
        }
        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        #region Constructor

        public PUFSchemaControl()
        {
            this.InitializeComponent();
            setValidatingLabels();
            this.labelWarning.ForeColor = Colors.SundOrange;
        }

        #endregion

        #region Events

        internal event EventHandler Save;
        internal event EventHandler ContentChanged;

        #endregion

        #region EventHandling

        private void buttonSave_Click(object sender, EventArgs e)
        {
            this.Save(sender, e);
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            ContentChanged?.Invoke(sender, e);
        }

        #endregion

        #region methods

        internal void ConfigureSchemaSaveOption(PUFSchemaDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
            {
                if (UIHelper.AllowJournalEdit(obj.Documented))
                    if (hasContentChanged)
                        buttonSave.Enabled = true;
                    else
                        buttonSave.Enabled = false;
                else
                    buttonSave.Enabled = false;
            }
            else
                buttonSave.Enabled = hasContentChanged;

        }
        /// <summary>
        /// Fill the panel with the calculated info
        /// </summary>
        /// <param name="childObject"></param>
        /// <param name="objBirth"></param>
        internal void FillCalculatedInfo(ChildObject childObject, JournalSchemaBirthInformationDataObject objBirth)
        {
            labelBirthday.Text = string.Format("Fødselsdag (md, år): {0}", childObject.birthDate.ToString("M, yyyy"));
            labelGA.Text = string.Format("GA (uger): {0}", objBirth == null ? "?" : objBirth.GestationAge.ToString());
            if (simpleDateTimePickerVisitationonDate.DateTime != DateTime.MinValue)
                this.labelAgeAtExamination.Text = string.Format("Alder ved us. (mdr., dage): {0}, {1}", AgeAtDateMonths(childObject.birthDate, simpleDateTimePickerVisitationonDate.DateTime), AgeAtDateDays(childObject.birthDate, simpleDateTimePickerVisitationonDate.DateTime));

            else
                this.labelAgeAtExamination.Text = "Alder ved us. (mdr., dage):";

            // Fill Corrected Age
            if (simpleDateTimePickerVisitationonDate.DateTime != DateTime.MinValue && objBirth != null)
            {
                var dobCorrected = childObject.birthDate;
                var GAinDays = objBirth.GestationAge * 7;
                if (objBirth.GestationAgeDays != null)
                    GAinDays += (int)objBirth.GestationAgeDays;
                GAinDays = GAinDays - 280;
                dobCorrected = dobCorrected.AddDays(((double)GAinDays) * -1.0);
                labelAgeCorrectedForGA.Text = string.Format("Alder korrigeret for GA: {0}, {1}" ,AgeAtDateMonths(dobCorrected, simpleDateTimePickerVisitationonDate.DateTime), AgeAtDateDays(dobCorrected, simpleDateTimePickerVisitationonDate.DateTime));
            }
            else
                labelAgeCorrectedForGA.Text = "Alder korrigeret for GA:";

            if (simpleDateTimePickerVisitationonDate.DateTime != DateTime.MinValue)
                this.labelAgeAtExamination.Text = string.Format("Alder ved us. (mdr., dage): {0}, {1}", AgeAtDateMonths(childObject.birthDate, simpleDateTimePickerVisitationonDate.DateTime), AgeAtDateDays(childObject.birthDate, simpleDateTimePickerVisitationonDate.DateTime));
            else
                this.labelAgeAtExamination.Text = "Alder ved us. (mdr., dage):";

            labelWarning.Visible = false;

            if (simpleDateTimePickerVisitationonDate.DateTime != DateTime.MinValue)
            {
                int agemonthsCorrectedForGA = AgeAtDateMonths(childObject.birthDate, simpleDateTimePickerVisitationonDate.DateTime);
                if (agemonthsCorrectedForGA < 9 || agemonthsCorrectedForGA > 11) // if age is not between 9-11 months show label!
                {
                    labelWarning.Visible = true;
                }

            }
        }

        internal void FillCalulatedAgeInfo() {
        }

        private int AgeAtDateMonths(DateTime dob, DateTime when)
        {
            var lastBirthday = when;
            var months = lastBirthday.Month - dob.Month;
            var years = lastBirthday.Year - dob.Year;
            // Can't use the calculated property on the child type, because we're using a different dateTime
            if (lastBirthday.Day < dob.Day)
            {
                months--;
            }
            if (months < 0)
            {
                years--;
                months += 12;
            }
            return months + (years * 12);
        }

        private int AgeAtDateDays(DateTime dob, DateTime when)

        {
            var lastBirthday = when;
            var months = lastBirthday.Month - dob.Month;
            var years = lastBirthday.Year - dob.Year;
            // Can't use the calculated property on the child type, because we're using a different dateTime
            if (lastBirthday.Day < dob.Day)
            {
                months--;
            }
            if (months < 0)
            {
                years--;
                months += 12;
            }
            return ((lastBirthday - dob.AddMonths(((years * 12) + months))).Days);
        }
        /// <summary>
        /// Fill the panel with the information from the obj
        /// </summary>
        /// <param name="obj"></param>
        internal void FillGUI(PUFSchemaDataObject obj)
        {
            FillSaveInfo(obj);
            simpleDateTimePickerVisitationonDate.Value = obj.Visitationsdato;

            pufSchemaQuestionSleepRythm.Answer = obj.SleepSteady;
            pufSchemaQuestionSleepConnected.Answer = obj.SleepConnected;
            pufSchemaQuestionSleepIn.Answer = obj.SleepIn;

            pufSchemaQuestionFoodAppetite.Answer = obj.FoodAppetite;
            pufSchemaQuestionFoodReject.Answer = obj.FoodReject;
            pufSchemaQuestionFoodSmall.Answer = obj.FoodSmall;
            pufSchemaQuestionFoodThrowsUp.Answer = obj.FoodThrowsUp;

            
            pufSchemaQuestionEmotionAnnoyed.Answer = obj.EmotionAnnoyed;
            pufSchemaQuestionEmotionCries.Answer = obj.EmotionCries;
            pufSchemaQuestionEmotionHappy.Answer = obj.EmotionHappy;
            pufSchemaQuestionEmotionTonedDown.Answer = obj.EmotionTonedDown;

            pufSchemaQuestionCuriousExplore.Answer = obj.CuriousExplore;
            pufSchemaQuestionAttentionDisturbed.Answer = obj.AttentionDisturbed;
            pufSchemaQuestionAttentionFocus.Answer = obj.AttentionFocus;
            pufSchemaQuestionAttentionLock.Answer = obj.AttentionLock;

            pufSchemaQuestionMotorDevelopment.Answer = obj.MotorDevelopment;
            pufSchemaQuestionMotorExtendedActivity.Answer = obj.MotorExtendedActivity;
            pufSchemaQuestionMotorImpulsive.Answer = obj.MotorImpulsive;
            pufSchemaQuestionMotorLowActivity.Answer = obj.MotorLowActivity;

            pufSchemaQuestionCommunicationBody.Answer = obj.CommunicationBody;
            pufSchemaQuestionCommunicationEye.Answer = obj.CommunicationEye;
            pufSchemaQuestionCommunicationInterest.Answer = obj.CommunicationInterest;
            pufSchemaQuestionCommunicationMutual.Answer = obj.CommunicationMutual;
            pufSchemaQuestionCommunicationSelective.Answer = obj.CommunicationSelective;
            pufSchemaQuestionCommunicationSmile.Answer = obj.CommunicationSmile;
            pufSchemaQuestionCommunicationTogether.Answer = obj.CommunicationTogether;

            pufSchemaQuestionLanguageExpression.Answer = obj.LanguageExpression;
            pufSchemaQuestionLanguageUnderstanding.Answer = obj.LanguageUnderstanding;

            textBoxComments.Text = obj.Comment;
        }

        public void ConfigureCommentOption()
        {
            textBoxComments.Enabled = IsAnyQuestionAnsweredANotNormalAnswer;
        }
        /// <summary>
        /// Fill the panel with the save information.
        /// </summary>
        /// <param name="obj"></param>
        internal void FillSaveInfo(PUFSchemaDataObject obj)
        {
            var dentist = (DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);
            if (dentist == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                labelVisitCreatorValue.Text = "?";
            }
            else
                labelVisitCreatorValue.Text = dentist.Initials;

            labelVisitCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");
        }
        /// <summary>
        /// Fill the dataobject with values from the panel
        /// </summary>
        internal PUFSchemaDataObject FillDataObj(PUFSchemaDataObject obj)
        {
            obj.Visitationsdato = simpleDateTimePickerVisitationonDate.Value;

            obj.SleepSteady = pufSchemaQuestionSleepRythm.Answer;
            obj.SleepIn = pufSchemaQuestionSleepIn.Answer;
            obj.SleepConnected = pufSchemaQuestionSleepConnected.Answer;

            obj.FoodAppetite = pufSchemaQuestionFoodAppetite.Answer;
            obj.FoodSmall = pufSchemaQuestionFoodSmall.Answer;
            obj.FoodReject = pufSchemaQuestionFoodReject.Answer;
            obj.FoodThrowsUp = pufSchemaQuestionFoodThrowsUp.Answer;

            obj.EmotionHappy = pufSchemaQuestionEmotionHappy.Answer;
            obj.EmotionAnnoyed = pufSchemaQuestionEmotionAnnoyed.Answer;
            obj.EmotionCries = pufSchemaQuestionEmotionCries.Answer;
            obj.EmotionTonedDown = pufSchemaQuestionEmotionTonedDown.Answer;

            obj.CuriousExplore = pufSchemaQuestionCuriousExplore.Answer;
            obj.AttentionDisturbed = pufSchemaQuestionAttentionDisturbed.Answer;
            obj.AttentionFocus = pufSchemaQuestionAttentionFocus.Answer;
            obj.AttentionLock = pufSchemaQuestionAttentionLock.Answer;

            obj.MotorDevelopment = pufSchemaQuestionMotorDevelopment.Answer;
            obj.MotorExtendedActivity = pufSchemaQuestionMotorExtendedActivity.Answer;
            obj.MotorImpulsive = pufSchemaQuestionMotorImpulsive.Answer;
            obj.MotorLowActivity = pufSchemaQuestionMotorLowActivity.Answer;


            obj.CommunicationBody = pufSchemaQuestionCommunicationBody.Answer;
            obj.CommunicationEye = pufSchemaQuestionCommunicationEye.Answer;
            obj.CommunicationInterest = pufSchemaQuestionCommunicationInterest.Answer;
            obj.CommunicationMutual = pufSchemaQuestionCommunicationMutual.Answer;
            obj.CommunicationSelective = pufSchemaQuestionCommunicationSelective.Answer;
            obj.CommunicationSmile = pufSchemaQuestionCommunicationSmile.Answer;
            obj.CommunicationTogether = pufSchemaQuestionCommunicationTogether.Answer;


            obj.LanguageExpression = pufSchemaQuestionLanguageExpression.Answer;
            obj.LanguageUnderstanding = pufSchemaQuestionLanguageUnderstanding.Answer;

            obj.Comment = textBoxComments.Text;

            obj.ListOfNotNormalAnswers = GenerateListOfNotNormalAnswers();
            obj.IsAnyQuestionAnsweredANotNormalAnswer = IsAnyQuestionAnsweredANotNormalAnswer;
            return obj;
        }

        /// <summary>
        /// Validates all fields, if all is valid true is returned else false is returned.
        /// </summary>
        /// <returns></returns>
        internal Boolean IsValid()
        {
            this.errorProvider1.Clear();
            Boolean isValid = true;
            if (!simpleDateTimePickerVisitationonDate.CanTextParseAsDate)
            {
                this.errorProvider1.SetError(this.labelValidationHeader, "Mangler at udfylde dato");
                isValid = false;
            }
            foreach (Control c in UIHelper.GetAllSubControlsByType(this, typeof(PUFSchemaQuestion)))
            {
                if (!((PUFSchemaQuestion) c).IsValid())
                {
                    isValid = false;
                }
            }

            foreach (Control c in UIHelper.GetAllSubControlsByType(this, typeof (PUFSchemaQuestion))){
                if (((PUFSchemaQuestion) c).AnsweredANotNormalAnswer && string.IsNullOrWhiteSpace(textBoxComments.Text))
                {
                    isValid = false;
                    this.errorProvider1.SetError(this.labelValidatingComments, "Mangler at udfylde kommentar");
                }
            }

            if (isValid == false)
                return false;
            return true;
        }
        /// <summary>
        /// Reset validating labels
        /// </summary>
        private void setValidatingLabels()
        {
            this.labelValidationHeader.Text = "";
            this.labelValidatingComments.Text = "";
            foreach (Control c in UIHelper.GetAllSubControlsByType(this, typeof(PUFSchemaQuestion)))
            {
                ((PUFSchemaQuestion)c).ResetValidationLabel();
            }
        }
        private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            IsValid();
        }
        /// <summary>
        /// Initialize the panel
        /// </summary>
        internal void initializeGUI()
        {
            simpleDateTimePickerVisitationonDate.Value = DateTime.Today;
            labelVisitCreateDateValue.Text = DateTime.Now.ToString("dd-MM-yyyy");
            labelVisitCreatorValue.Text = PrireRel.Framework.Statics.TMCUser.Initials;

        }

        #endregion

        #region Form bolierplate code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelDetail = new System.Windows.Forms.Panel();
            this.panelComment = new PrireRel.ObdeRa.Controls.Panel();
            this.labelValidatingComments = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.pufSchemaQuestionLanguageExpression = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionLanguageUnderstanding = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.panelTitleLanguage = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleLanguage = new PrireRel.ObdeRa.Controls.Label();
            this.pufSchemaQuestionCommunicationSelective = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionCommunicationBody = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionCommunicationTogether = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionCommunicationMutual = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionCommunicationInterest = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionCommunicationSmile = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionCommunicationEye = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.panelTitleCommunication = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleCommunication = new PrireRel.ObdeRa.Controls.Label();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.pufSchemaQuestionMotorImpulsive = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionMotorExtendedActivity = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionMotorLowActivity = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionMotorDevelopment = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.panelTitleMotor = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleMotor = new PrireRel.ObdeRa.Controls.Label();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.pufSchemaQuestionAttentionDisturbed = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionAttentionLock = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionAttentionFocus = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.panelTitleAttention = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleAttention = new PrireRel.ObdeRa.Controls.Label();
            this.label9 = new PrireRel.ObdeRa.Controls.Label();
            this.pufSchemaQuestionCuriousExplore = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.panelTitleInterest = new PrireRel.ObdeRa.Controls.Panel();
            this.labelInterest = new PrireRel.ObdeRa.Controls.Label();
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.pufSchemaQuestionEmotionTonedDown = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionEmotionCries = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionEmotionAnnoyed = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionEmotionHappy = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.panelTitelEmotional = new PrireRel.ObdeRa.Controls.Panel();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.pufSchemaQuestionFoodThrowsUp = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionFoodReject = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionFoodSmall = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionFoodAppetite = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.panelTitleFood = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleFood = new PrireRel.ObdeRa.Controls.Label();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.pufSchemaQuestionSleepConnected = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionSleepIn = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.pufSchemaQuestionSleepRythm = new PrireRel.ObdeRa.Child.UI.PUFSchema.PUFSchemaQuestion();
            this.panelTitleSleep = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleSleep = new PrireRel.ObdeRa.Controls.Label();
            this.labelPoints1 = new PrireRel.ObdeRa.Controls.Label();
            this.panelSubInfo = new PrireRel.ObdeRa.Controls.Panel();
            this.panelAgeCorrected = new WELDAZO.Controls.Panel();
            this.labelAgeCorrectedForGA = new PrireRel.ObdeRa.Controls.Label();
            this.panelAgeAtExamination = new WELDAZO.Controls.Panel();
            this.labelAgeAtExamination = new PrireRel.ObdeRa.Controls.Label();
            this.panelGA = new WELDAZO.Controls.Panel();
            this.labelGA = new PrireRel.ObdeRa.Controls.Label();
            this.labelBirthday = new PrireRel.ObdeRa.Controls.Label();
            this.panelBirthday = new WELDAZO.Controls.Panel();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.labelValidationHeader = new PrireRel.ObdeRa.Controls.Label();
            this.labelWarning = new PrireRel.ObdeRa.Controls.Label();
            this.labelInstructions = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerVisitationonDate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelVisitCreator = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelVisitationDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelVisitCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelSchemaTitle = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelMid.SuspendLayout();
            this.panelDetail.SuspendLayout();
            this.panelComment.SuspendLayout();
            this.panelTitleLanguage.SuspendLayout();
            this.panelTitleCommunication.SuspendLayout();
            this.panelTitleMotor.SuspendLayout();
            this.panelTitleAttention.SuspendLayout();
            this.panelTitleInterest.SuspendLayout();
            this.panelTitelEmotional.SuspendLayout();
            this.panelTitleFood.SuspendLayout();
            this.panelTitleSleep.SuspendLayout();
            this.panelSubInfo.SuspendLayout();
            this.panelAgeCorrected.SuspendLayout();
            this.panelAgeAtExamination.SuspendLayout();
            this.panelGA.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.panelBottom.SuspendLayout();
            this.panelTop.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.Controls.Add(this.panelDetail);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 60);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(710, 512);
            this.panelMid.TabIndex = 1;
            // 
            // panelDetail
            // 
            this.panelDetail.AutoScroll = true;
            this.panelDetail.BackColor = System.Drawing.Color.White;
            this.panelDetail.Controls.Add(this.panelComment);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionLanguageExpression);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionLanguageUnderstanding);
            this.panelDetail.Controls.Add(this.panelTitleLanguage);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionCommunicationSelective);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionCommunicationBody);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionCommunicationTogether);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionCommunicationMutual);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionCommunicationInterest);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionCommunicationSmile);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionCommunicationEye);
            this.panelDetail.Controls.Add(this.panelTitleCommunication);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionMotorImpulsive);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionMotorExtendedActivity);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionMotorLowActivity);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionMotorDevelopment);
            this.panelDetail.Controls.Add(this.panelTitleMotor);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionAttentionDisturbed);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionAttentionLock);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionAttentionFocus);
            this.panelDetail.Controls.Add(this.panelTitleAttention);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionCuriousExplore);
            this.panelDetail.Controls.Add(this.panelTitleInterest);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionEmotionTonedDown);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionEmotionCries);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionEmotionAnnoyed);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionEmotionHappy);
            this.panelDetail.Controls.Add(this.panelTitelEmotional);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionFoodThrowsUp);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionFoodReject);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionFoodSmall);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionFoodAppetite);
            this.panelDetail.Controls.Add(this.panelTitleFood);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionSleepConnected);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionSleepIn);
            this.panelDetail.Controls.Add(this.pufSchemaQuestionSleepRythm);
            this.panelDetail.Controls.Add(this.panelTitleSleep);
            this.panelDetail.Controls.Add(this.panelSubInfo);
            this.panelDetail.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelDetail.Location = new System.Drawing.Point(0, 0);
            this.panelDetail.Name = "panelDetail";
            this.panelDetail.Size = new System.Drawing.Size(710, 512);
            this.panelDetail.TabIndex = 0;
            // 
            // panelComment
            // 
            this.panelComment.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelComment.BackColor2 = System.Drawing.Color.White;
            this.panelComment.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelComment.Controls.Add(this.labelValidatingComments);
            this.panelComment.Controls.Add(this.label1);
            this.panelComment.Controls.Add(this.textBoxComments);
            this.panelComment.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelComment.Location = new System.Drawing.Point(0, 1160);
            this.panelComment.Name = "panelComment";
            this.panelComment.Size = new System.Drawing.Size(693, 100);
            this.panelComment.TabIndex = 86;
            // 
            // labelValidatingComments
            // 
            this.labelValidatingComments.BackColor = System.Drawing.Color.Transparent;
            this.labelValidatingComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelValidatingComments.ForeColor = System.Drawing.Color.Black;
            this.labelValidatingComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidatingComments.Location = new System.Drawing.Point(67, 22);
            this.labelValidatingComments.Name = "labelValidatingComments";
            this.labelValidatingComments.Size = new System.Drawing.Size(10, 16);
            this.labelValidatingComments.TabIndex = 17;
            this.labelValidatingComments.Text = "A";
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(2, 6);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(88, 16);
            this.label1.TabIndex = 6;
            this.label1.Text = "Bemærkinger";
            // 
            // textBoxComments
            // 
            this.textBoxComments.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxComments.Location = new System.Drawing.Point(96, 9);
            this.textBoxComments.MaxLength = 4096;
            this.textBoxComments.Multiline = true;
            this.textBoxComments.Name = "textBoxComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxComments, true);
            this.textBoxComments.Size = new System.Drawing.Size(590, 82);
            this.textBoxComments.TabIndex = 3;
            // 
            // pufSchemaQuestionLanguageExpression
            // 
            this.pufSchemaQuestionLanguageExpression.Answer = null;
            this.pufSchemaQuestionLanguageExpression.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionLanguageExpression.Description = "Barnet udtrykker sig med mimik/ gestus; peger, pludrer i lydkæder";
            this.pufSchemaQuestionLanguageExpression.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionLanguageExpression.Location = new System.Drawing.Point(0, 1125);
            this.pufSchemaQuestionLanguageExpression.Name = "pufSchemaQuestionLanguageExpression";
            this.pufSchemaQuestionLanguageExpression.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionLanguageExpression, true);
            this.pufSchemaQuestionLanguageExpression.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionLanguageExpression.TabIndex = 84;
            this.pufSchemaQuestionLanguageExpression.Title = "Sprogligt udtryk";
            // 
            // pufSchemaQuestionLanguageUnderstanding
            // 
            this.pufSchemaQuestionLanguageUnderstanding.Answer = null;
            this.pufSchemaQuestionLanguageUnderstanding.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionLanguageUnderstanding.Description = "Barnet reagerer på kropssprog/enkelte ord";
            this.pufSchemaQuestionLanguageUnderstanding.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionLanguageUnderstanding.Location = new System.Drawing.Point(0, 1090);
            this.pufSchemaQuestionLanguageUnderstanding.Name = "pufSchemaQuestionLanguageUnderstanding";
            this.pufSchemaQuestionLanguageUnderstanding.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionLanguageUnderstanding, true);
            this.pufSchemaQuestionLanguageUnderstanding.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionLanguageUnderstanding.TabIndex = 83;
            this.pufSchemaQuestionLanguageUnderstanding.Title = "Sprogforståelse";
            // 
            // panelTitleLanguage
            // 
            this.panelTitleLanguage.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitleLanguage.BackColor2 = System.Drawing.Color.White;
            this.panelTitleLanguage.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitleLanguage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitleLanguage.Controls.Add(this.labelTitleLanguage);
            this.panelTitleLanguage.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitleLanguage.Location = new System.Drawing.Point(0, 1070);
            this.panelTitleLanguage.Name = "panelTitleLanguage";
            this.panelTitleLanguage.Size = new System.Drawing.Size(693, 20);
            this.panelTitleLanguage.TabIndex = 85;
            // 
            // labelTitleLanguage
            // 
            this.labelTitleLanguage.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleLanguage.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitleLanguage.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleLanguage.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitleLanguage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleLanguage.Location = new System.Drawing.Point(0, 0);
            this.labelTitleLanguage.Name = "labelTitleLanguage";
            this.labelTitleLanguage.Size = new System.Drawing.Size(693, 20);
            this.labelTitleLanguage.TabIndex = 52;
            this.labelTitleLanguage.Text = "Sprog";
            this.labelTitleLanguage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // pufSchemaQuestionCommunicationSelective
            // 
            this.pufSchemaQuestionCommunicationSelective.Answer = null;
            this.pufSchemaQuestionCommunicationSelective.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionCommunicationSelective.Description = "Barnet foretrækker tydeligt de kendte omsorgspersoner";
            this.pufSchemaQuestionCommunicationSelective.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionCommunicationSelective.Location = new System.Drawing.Point(0, 1035);
            this.pufSchemaQuestionCommunicationSelective.Name = "pufSchemaQuestionCommunicationSelective";
            this.pufSchemaQuestionCommunicationSelective.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionCommunicationSelective, true);
            this.pufSchemaQuestionCommunicationSelective.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionCommunicationSelective.TabIndex = 82;
            this.pufSchemaQuestionCommunicationSelective.Title = "Selektivitet";
            // 
            // pufSchemaQuestionCommunicationBody
            // 
            this.pufSchemaQuestionCommunicationBody.Answer = null;
            this.pufSchemaQuestionCommunicationBody.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionCommunicationBody.Description = "Barnet viser interesse for kropskontakt ved mimik og kropssprog";
            this.pufSchemaQuestionCommunicationBody.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionCommunicationBody.Location = new System.Drawing.Point(0, 1000);
            this.pufSchemaQuestionCommunicationBody.Name = "pufSchemaQuestionCommunicationBody";
            this.pufSchemaQuestionCommunicationBody.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionCommunicationBody, true);
            this.pufSchemaQuestionCommunicationBody.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionCommunicationBody.TabIndex = 81;
            this.pufSchemaQuestionCommunicationBody.Title = "Kropskontakt";
            // 
            // pufSchemaQuestionCommunicationTogether
            // 
            this.pufSchemaQuestionCommunicationTogether.Answer = null;
            this.pufSchemaQuestionCommunicationTogether.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionCommunicationTogether.Description = "Barnet følger forældrenes udpegning, tjekker efter og kigger igen";
            this.pufSchemaQuestionCommunicationTogether.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionCommunicationTogether.Location = new System.Drawing.Point(0, 965);
            this.pufSchemaQuestionCommunicationTogether.Name = "pufSchemaQuestionCommunicationTogether";
            this.pufSchemaQuestionCommunicationTogether.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionCommunicationTogether, true);
            this.pufSchemaQuestionCommunicationTogether.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionCommunicationTogether.TabIndex = 80;
            this.pufSchemaQuestionCommunicationTogether.Title = "Fælles opmærksomhed";
            // 
            // pufSchemaQuestionCommunicationMutual
            // 
            this.pufSchemaQuestionCommunicationMutual.Answer = null;
            this.pufSchemaQuestionCommunicationMutual.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionCommunicationMutual.Description = "Barnet anvender gestik, smil, pludren som indledning og svar på kontakt til foræl" +
    "drene (svar — gensvar mere end fem gange)";
            this.pufSchemaQuestionCommunicationMutual.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionCommunicationMutual.Location = new System.Drawing.Point(0, 930);
            this.pufSchemaQuestionCommunicationMutual.Name = "pufSchemaQuestionCommunicationMutual";
            this.pufSchemaQuestionCommunicationMutual.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionCommunicationMutual, true);
            this.pufSchemaQuestionCommunicationMutual.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionCommunicationMutual.TabIndex = 79;
            this.pufSchemaQuestionCommunicationMutual.Title = "Gensidig kommunikation";
            // 
            // pufSchemaQuestionCommunicationInterest
            // 
            this.pufSchemaQuestionCommunicationInterest.Answer = null;
            this.pufSchemaQuestionCommunicationInterest.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionCommunicationInterest.Description = "Barnet søger kontakt ved at smile, pludre, berøre eller række efter forældrene";
            this.pufSchemaQuestionCommunicationInterest.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionCommunicationInterest.Location = new System.Drawing.Point(0, 895);
            this.pufSchemaQuestionCommunicationInterest.Name = "pufSchemaQuestionCommunicationInterest";
            this.pufSchemaQuestionCommunicationInterest.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionCommunicationInterest, true);
            this.pufSchemaQuestionCommunicationInterest.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionCommunicationInterest.TabIndex = 78;
            this.pufSchemaQuestionCommunicationInterest.Title = "Interesseret i kontakt";
            // 
            // pufSchemaQuestionCommunicationSmile
            // 
            this.pufSchemaQuestionCommunicationSmile.Answer = null;
            this.pufSchemaQuestionCommunicationSmile.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionCommunicationSmile.Description = "Barnet smiler ved øjenkontakt til sundhedsplejersken og/eller forældre";
            this.pufSchemaQuestionCommunicationSmile.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionCommunicationSmile.Location = new System.Drawing.Point(0, 860);
            this.pufSchemaQuestionCommunicationSmile.Name = "pufSchemaQuestionCommunicationSmile";
            this.pufSchemaQuestionCommunicationSmile.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionCommunicationSmile, true);
            this.pufSchemaQuestionCommunicationSmile.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionCommunicationSmile.TabIndex = 77;
            this.pufSchemaQuestionCommunicationSmile.Title = "Kontaktsmil";
            // 
            // pufSchemaQuestionCommunicationEye
            // 
            this.pufSchemaQuestionCommunicationEye.Answer = null;
            this.pufSchemaQuestionCommunicationEye.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionCommunicationEye.Description = "Barnet er i stand til at have øjenkontakt, så forældre / sundhedsplejersken ikke" +
    " er i tvivl om, at barnet ser dem i øjnene";
            this.pufSchemaQuestionCommunicationEye.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionCommunicationEye.Location = new System.Drawing.Point(0, 825);
            this.pufSchemaQuestionCommunicationEye.Name = "pufSchemaQuestionCommunicationEye";
            this.pufSchemaQuestionCommunicationEye.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionCommunicationEye, true);
            this.pufSchemaQuestionCommunicationEye.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionCommunicationEye.TabIndex = 76;
            this.pufSchemaQuestionCommunicationEye.Title = "Øjenkontakt";
            // 
            // panelTitleCommunication
            // 
            this.panelTitleCommunication.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitleCommunication.BackColor2 = System.Drawing.Color.White;
            this.panelTitleCommunication.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitleCommunication.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitleCommunication.Controls.Add(this.labelTitleCommunication);
            this.panelTitleCommunication.Controls.Add(this.label11);
            this.panelTitleCommunication.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitleCommunication.Location = new System.Drawing.Point(0, 805);
            this.panelTitleCommunication.Name = "panelTitleCommunication";
            this.panelTitleCommunication.Size = new System.Drawing.Size(693, 20);
            this.panelTitleCommunication.TabIndex = 75;
            // 
            // labelTitleCommunication
            // 
            this.labelTitleCommunication.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleCommunication.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitleCommunication.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleCommunication.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitleCommunication.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleCommunication.Location = new System.Drawing.Point(0, 0);
            this.labelTitleCommunication.Name = "labelTitleCommunication";
            this.labelTitleCommunication.Size = new System.Drawing.Size(693, 20);
            this.labelTitleCommunication.TabIndex = 52;
            this.labelTitleCommunication.Text = "Kommunikation og socialt samspil";
            this.labelTitleCommunication.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label11
            // 
            this.label11.BackColor = System.Drawing.Color.Transparent;
            this.label11.Font = new System.Drawing.Font("Verdana", 7F);
            this.label11.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label11.Location = new System.Drawing.Point(3, 55);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(87, 27);
            this.label11.TabIndex = 1;
            this.label11.Text = "1. point";
            // 
            // pufSchemaQuestionMotorImpulsive
            // 
            this.pufSchemaQuestionMotorImpulsive.Answer = null;
            this.pufSchemaQuestionMotorImpulsive.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionMotorImpulsive.Description = "Barnet er uforudsigelig aktiv, kaster pludselig med ting";
            this.pufSchemaQuestionMotorImpulsive.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionMotorImpulsive.Location = new System.Drawing.Point(0, 770);
            this.pufSchemaQuestionMotorImpulsive.Name = "pufSchemaQuestionMotorImpulsive";
            this.pufSchemaQuestionMotorImpulsive.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionMotorImpulsive, true);
            this.pufSchemaQuestionMotorImpulsive.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionMotorImpulsive.TabIndex = 74;
            this.pufSchemaQuestionMotorImpulsive.Title = "Impulsivitet";
            // 
            // pufSchemaQuestionMotorExtendedActivity
            // 
            this.pufSchemaQuestionMotorExtendedActivity.Answer = null;
            this.pufSchemaQuestionMotorExtendedActivity.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionMotorExtendedActivity.Description = "Barnet er præget af høj aktivitet, uro og rastløshed";
            this.pufSchemaQuestionMotorExtendedActivity.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionMotorExtendedActivity.Location = new System.Drawing.Point(0, 735);
            this.pufSchemaQuestionMotorExtendedActivity.Name = "pufSchemaQuestionMotorExtendedActivity";
            this.pufSchemaQuestionMotorExtendedActivity.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionMotorExtendedActivity, true);
            this.pufSchemaQuestionMotorExtendedActivity.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionMotorExtendedActivity.TabIndex = 73;
            this.pufSchemaQuestionMotorExtendedActivity.Title = "Generelt øget aktivitetsniveau";
            // 
            // pufSchemaQuestionMotorLowActivity
            // 
            this.pufSchemaQuestionMotorLowActivity.Answer = null;
            this.pufSchemaQuestionMotorLowActivity.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionMotorLowActivity.Description = "Barnet er motorisk passiv, overvejende inaktiv";
            this.pufSchemaQuestionMotorLowActivity.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionMotorLowActivity.Location = new System.Drawing.Point(0, 700);
            this.pufSchemaQuestionMotorLowActivity.Name = "pufSchemaQuestionMotorLowActivity";
            this.pufSchemaQuestionMotorLowActivity.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionMotorLowActivity, true);
            this.pufSchemaQuestionMotorLowActivity.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionMotorLowActivity.TabIndex = 72;
            this.pufSchemaQuestionMotorLowActivity.Title = "Generelt nedsat aktivitetsniveau";
            // 
            // pufSchemaQuestionMotorDevelopment
            // 
            this.pufSchemaQuestionMotorDevelopment.Answer = null;
            this.pufSchemaQuestionMotorDevelopment.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionMotorDevelopment.Description = "Har nået motoriske milepæle (se manual)";
            this.pufSchemaQuestionMotorDevelopment.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionMotorDevelopment.Location = new System.Drawing.Point(0, 665);
            this.pufSchemaQuestionMotorDevelopment.Name = "pufSchemaQuestionMotorDevelopment";
            this.pufSchemaQuestionMotorDevelopment.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionMotorDevelopment, true);
            this.pufSchemaQuestionMotorDevelopment.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionMotorDevelopment.TabIndex = 70;
            this.pufSchemaQuestionMotorDevelopment.Title = "Motorisk udvikling";
            // 
            // panelTitleMotor
            // 
            this.panelTitleMotor.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitleMotor.BackColor2 = System.Drawing.Color.White;
            this.panelTitleMotor.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitleMotor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitleMotor.Controls.Add(this.labelTitleMotor);
            this.panelTitleMotor.Controls.Add(this.label10);
            this.panelTitleMotor.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitleMotor.Location = new System.Drawing.Point(0, 645);
            this.panelTitleMotor.Name = "panelTitleMotor";
            this.panelTitleMotor.Size = new System.Drawing.Size(693, 20);
            this.panelTitleMotor.TabIndex = 71;
            // 
            // labelTitleMotor
            // 
            this.labelTitleMotor.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleMotor.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitleMotor.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleMotor.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitleMotor.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleMotor.Location = new System.Drawing.Point(0, 0);
            this.labelTitleMotor.Name = "labelTitleMotor";
            this.labelTitleMotor.Size = new System.Drawing.Size(693, 20);
            this.labelTitleMotor.TabIndex = 52;
            this.labelTitleMotor.Text = "Motorisk udvikling og aktivitet";
            this.labelTitleMotor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 7F);
            this.label10.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label10.Location = new System.Drawing.Point(3, 55);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(87, 27);
            this.label10.TabIndex = 1;
            this.label10.Text = "1. point";
            // 
            // pufSchemaQuestionAttentionDisturbed
            // 
            this.pufSchemaQuestionAttentionDisturbed.Answer = null;
            this.pufSchemaQuestionAttentionDisturbed.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionAttentionDisturbed.Description = "Barnet afledes ved lyde, lys, bevægelser, selvom barnet er optaget af leg -og un" +
    "den at vende tilbage til legen";
            this.pufSchemaQuestionAttentionDisturbed.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionAttentionDisturbed.Location = new System.Drawing.Point(0, 610);
            this.pufSchemaQuestionAttentionDisturbed.Name = "pufSchemaQuestionAttentionDisturbed";
            this.pufSchemaQuestionAttentionDisturbed.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionAttentionDisturbed, true);
            this.pufSchemaQuestionAttentionDisturbed.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionAttentionDisturbed.TabIndex = 69;
            this.pufSchemaQuestionAttentionDisturbed.Title = "Afledes let";
            // 
            // pufSchemaQuestionAttentionLock
            // 
            this.pufSchemaQuestionAttentionLock.Answer = null;
            this.pufSchemaQuestionAttentionLock.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionAttentionLock.Description = "Barnet kan undersøge legetøj mindst 1 minut";
            this.pufSchemaQuestionAttentionLock.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionAttentionLock.Location = new System.Drawing.Point(0, 575);
            this.pufSchemaQuestionAttentionLock.Name = "pufSchemaQuestionAttentionLock";
            this.pufSchemaQuestionAttentionLock.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionAttentionLock, true);
            this.pufSchemaQuestionAttentionLock.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionAttentionLock.TabIndex = 68;
            this.pufSchemaQuestionAttentionLock.Title = "Fastholde koncentration";
            // 
            // pufSchemaQuestionAttentionFocus
            // 
            this.pufSchemaQuestionAttentionFocus.Answer = null;
            this.pufSchemaQuestionAttentionFocus.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionAttentionFocus.Description = "Barnet kan se på noget eller lytte mere end 1 minut";
            this.pufSchemaQuestionAttentionFocus.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionAttentionFocus.Location = new System.Drawing.Point(0, 540);
            this.pufSchemaQuestionAttentionFocus.Name = "pufSchemaQuestionAttentionFocus";
            this.pufSchemaQuestionAttentionFocus.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionAttentionFocus, true);
            this.pufSchemaQuestionAttentionFocus.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionAttentionFocus.TabIndex = 67;
            this.pufSchemaQuestionAttentionFocus.Title = "Kan fokusere sin opmærksomhed";
            // 
            // panelTitleAttention
            // 
            this.panelTitleAttention.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitleAttention.BackColor2 = System.Drawing.Color.White;
            this.panelTitleAttention.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitleAttention.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitleAttention.Controls.Add(this.labelTitleAttention);
            this.panelTitleAttention.Controls.Add(this.label9);
            this.panelTitleAttention.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitleAttention.Location = new System.Drawing.Point(0, 520);
            this.panelTitleAttention.Name = "panelTitleAttention";
            this.panelTitleAttention.Size = new System.Drawing.Size(693, 20);
            this.panelTitleAttention.TabIndex = 66;
            // 
            // labelTitleAttention
            // 
            this.labelTitleAttention.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleAttention.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitleAttention.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleAttention.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitleAttention.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleAttention.Location = new System.Drawing.Point(0, 0);
            this.labelTitleAttention.Name = "labelTitleAttention";
            this.labelTitleAttention.Size = new System.Drawing.Size(693, 20);
            this.labelTitleAttention.TabIndex = 52;
            this.labelTitleAttention.Text = "Opmærksomhed og koncentration";
            this.labelTitleAttention.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.Font = new System.Drawing.Font("Verdana", 7F);
            this.label9.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label9.Location = new System.Drawing.Point(3, 55);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(87, 27);
            this.label9.TabIndex = 1;
            this.label9.Text = "1. point";
            // 
            // pufSchemaQuestionCuriousExplore
            // 
            this.pufSchemaQuestionCuriousExplore.Answer = null;
            this.pufSchemaQuestionCuriousExplore.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionCuriousExplore.Description = "Barnet viser interesse for omgivelserne, udforsker og undersøger legetøj (se man" +
    "ual) ";
            this.pufSchemaQuestionCuriousExplore.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionCuriousExplore.Location = new System.Drawing.Point(0, 485);
            this.pufSchemaQuestionCuriousExplore.Name = "pufSchemaQuestionCuriousExplore";
            this.pufSchemaQuestionCuriousExplore.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionCuriousExplore, true);
            this.pufSchemaQuestionCuriousExplore.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionCuriousExplore.TabIndex = 65;
            this.pufSchemaQuestionCuriousExplore.Title = "Nysgerrig, udforskende";
            // 
            // panelTitleInterest
            // 
            this.panelTitleInterest.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitleInterest.BackColor2 = System.Drawing.Color.White;
            this.panelTitleInterest.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitleInterest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitleInterest.Controls.Add(this.labelInterest);
            this.panelTitleInterest.Controls.Add(this.label8);
            this.panelTitleInterest.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitleInterest.Location = new System.Drawing.Point(0, 465);
            this.panelTitleInterest.Name = "panelTitleInterest";
            this.panelTitleInterest.Size = new System.Drawing.Size(693, 20);
            this.panelTitleInterest.TabIndex = 64;
            // 
            // labelInterest
            // 
            this.labelInterest.BackColor = System.Drawing.Color.Transparent;
            this.labelInterest.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelInterest.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelInterest.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelInterest.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelInterest.Location = new System.Drawing.Point(0, 0);
            this.labelInterest.Name = "labelInterest";
            this.labelInterest.Size = new System.Drawing.Size(693, 20);
            this.labelInterest.TabIndex = 52;
            this.labelInterest.Text = "Nysgerrighed og interesse";
            this.labelInterest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Verdana", 7F);
            this.label8.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label8.Location = new System.Drawing.Point(3, 55);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(87, 27);
            this.label8.TabIndex = 1;
            this.label8.Text = "1. point";
            // 
            // pufSchemaQuestionEmotionTonedDown
            // 
            this.pufSchemaQuestionEmotionTonedDown.Answer = null;
            this.pufSchemaQuestionEmotionTonedDown.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionEmotionTonedDown.Description = "Barnet fremtræder uden glæde, er mimikfattig og trist mere end 50 % af den vågne " +
    "tid";
            this.pufSchemaQuestionEmotionTonedDown.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionEmotionTonedDown.Location = new System.Drawing.Point(0, 430);
            this.pufSchemaQuestionEmotionTonedDown.Name = "pufSchemaQuestionEmotionTonedDown";
            this.pufSchemaQuestionEmotionTonedDown.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionEmotionTonedDown, true);
            this.pufSchemaQuestionEmotionTonedDown.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionEmotionTonedDown.TabIndex = 63;
            this.pufSchemaQuestionEmotionTonedDown.Title = "Følelsesmæssig nedtonet";
            // 
            // pufSchemaQuestionEmotionCries
            // 
            this.pufSchemaQuestionEmotionCries.Answer = null;
            this.pufSchemaQuestionEmotionCries.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionEmotionCries.Description = "Barnet græder mere end en time hver dag";
            this.pufSchemaQuestionEmotionCries.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionEmotionCries.Location = new System.Drawing.Point(0, 395);
            this.pufSchemaQuestionEmotionCries.Name = "pufSchemaQuestionEmotionCries";
            this.pufSchemaQuestionEmotionCries.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionEmotionCries, true);
            this.pufSchemaQuestionEmotionCries.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionEmotionCries.TabIndex = 62;
            this.pufSchemaQuestionEmotionCries.Title = "Græder meget";
            // 
            // pufSchemaQuestionEmotionAnnoyed
            // 
            this.pufSchemaQuestionEmotionAnnoyed.Answer = null;
            this.pufSchemaQuestionEmotionAnnoyed.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionEmotionAnnoyed.Description = "Barnet har mindst 2 episoder hver dag, hvor det er irritabel, pirrelig, utilfreds" +
    ", svær at berolige";
            this.pufSchemaQuestionEmotionAnnoyed.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionEmotionAnnoyed.Location = new System.Drawing.Point(0, 360);
            this.pufSchemaQuestionEmotionAnnoyed.Name = "pufSchemaQuestionEmotionAnnoyed";
            this.pufSchemaQuestionEmotionAnnoyed.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionEmotionAnnoyed, true);
            this.pufSchemaQuestionEmotionAnnoyed.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionEmotionAnnoyed.TabIndex = 61;
            this.pufSchemaQuestionEmotionAnnoyed.Title = "Ofte irritabel, pirrelig, utilfreds";
            // 
            // pufSchemaQuestionEmotionHappy
            // 
            this.pufSchemaQuestionEmotionHappy.Answer = null;
            this.pufSchemaQuestionEmotionHappy.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionEmotionHappy.Description = "Barnet er glad og tilfreds det meste af tiden";
            this.pufSchemaQuestionEmotionHappy.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionEmotionHappy.Location = new System.Drawing.Point(0, 325);
            this.pufSchemaQuestionEmotionHappy.Name = "pufSchemaQuestionEmotionHappy";
            this.pufSchemaQuestionEmotionHappy.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionEmotionHappy, true);
            this.pufSchemaQuestionEmotionHappy.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionEmotionHappy.TabIndex = 60;
            this.pufSchemaQuestionEmotionHappy.Title = "Gennemgående glad og tilfreds";
            // 
            // panelTitelEmotional
            // 
            this.panelTitelEmotional.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitelEmotional.BackColor2 = System.Drawing.Color.White;
            this.panelTitelEmotional.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitelEmotional.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitelEmotional.Controls.Add(this.label5);
            this.panelTitelEmotional.Controls.Add(this.label6);
            this.panelTitelEmotional.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitelEmotional.Location = new System.Drawing.Point(0, 305);
            this.panelTitelEmotional.Name = "panelTitelEmotional";
            this.panelTitelEmotional.Size = new System.Drawing.Size(693, 20);
            this.panelTitelEmotional.TabIndex = 59;
            // 
            // label5
            // 
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Dock = System.Windows.Forms.DockStyle.Fill;
            this.label5.Font = new System.Drawing.Font("Verdana", 7F);
            this.label5.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label5.Location = new System.Drawing.Point(0, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(693, 20);
            this.label5.TabIndex = 52;
            this.label5.Text = "Følelsesmæssige udtryk";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.label6.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(3, 55);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(87, 27);
            this.label6.TabIndex = 1;
            this.label6.Text = "1. point";
            // 
            // pufSchemaQuestionFoodThrowsUp
            // 
            this.pufSchemaQuestionFoodThrowsUp.Answer = null;
            this.pufSchemaQuestionFoodThrowsUp.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionFoodThrowsUp.Description = "Barnet kaster op flere gange om ugen";
            this.pufSchemaQuestionFoodThrowsUp.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionFoodThrowsUp.Location = new System.Drawing.Point(0, 270);
            this.pufSchemaQuestionFoodThrowsUp.Name = "pufSchemaQuestionFoodThrowsUp";
            this.pufSchemaQuestionFoodThrowsUp.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionFoodThrowsUp, true);
            this.pufSchemaQuestionFoodThrowsUp.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionFoodThrowsUp.TabIndex = 58;
            this.pufSchemaQuestionFoodThrowsUp.Title = "Kaster op uden i øvrigt at være syg";
            // 
            // pufSchemaQuestionFoodReject
            // 
            this.pufSchemaQuestionFoodReject.Answer = null;
            this.pufSchemaQuestionFoodReject.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionFoodReject.Description = "Barnet afviser mad, selvom det er længe siden det sidst har spist";
            this.pufSchemaQuestionFoodReject.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionFoodReject.Location = new System.Drawing.Point(0, 235);
            this.pufSchemaQuestionFoodReject.Name = "pufSchemaQuestionFoodReject";
            this.pufSchemaQuestionFoodReject.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionFoodReject, true);
            this.pufSchemaQuestionFoodReject.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionFoodReject.TabIndex = 57;
            this.pufSchemaQuestionFoodReject.Title = "Vægrer sig ved at spise";
            // 
            // pufSchemaQuestionFoodSmall
            // 
            this.pufSchemaQuestionFoodSmall.Answer = null;
            this.pufSchemaQuestionFoodSmall.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionFoodSmall.Description = "Barnet spiser ikke spontant tilstrækkeligt, og skal dagligt presses/lokkes (se ma" +
    "nual) for at få nok at spise";
            this.pufSchemaQuestionFoodSmall.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionFoodSmall.Location = new System.Drawing.Point(0, 200);
            this.pufSchemaQuestionFoodSmall.Name = "pufSchemaQuestionFoodSmall";
            this.pufSchemaQuestionFoodSmall.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.No;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionFoodSmall, true);
            this.pufSchemaQuestionFoodSmall.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionFoodSmall.TabIndex = 54;
            this.pufSchemaQuestionFoodSmall.Title = "Småtspisende";
            // 
            // pufSchemaQuestionFoodAppetite
            // 
            this.pufSchemaQuestionFoodAppetite.Answer = null;
            this.pufSchemaQuestionFoodAppetite.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionFoodAppetite.Description = "Barnet viser tydelige tegn på sult og mæthed";
            this.pufSchemaQuestionFoodAppetite.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionFoodAppetite.Location = new System.Drawing.Point(0, 165);
            this.pufSchemaQuestionFoodAppetite.Name = "pufSchemaQuestionFoodAppetite";
            this.pufSchemaQuestionFoodAppetite.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionFoodAppetite, true);
            this.pufSchemaQuestionFoodAppetite.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionFoodAppetite.TabIndex = 53;
            this.pufSchemaQuestionFoodAppetite.Title = "Appetitregulering";
            // 
            // panelTitleFood
            // 
            this.panelTitleFood.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitleFood.BackColor2 = System.Drawing.Color.White;
            this.panelTitleFood.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitleFood.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitleFood.Controls.Add(this.labelTitleFood);
            this.panelTitleFood.Controls.Add(this.label3);
            this.panelTitleFood.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitleFood.Location = new System.Drawing.Point(0, 145);
            this.panelTitleFood.Name = "panelTitleFood";
            this.panelTitleFood.Size = new System.Drawing.Size(693, 20);
            this.panelTitleFood.TabIndex = 52;
            // 
            // labelTitleFood
            // 
            this.labelTitleFood.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleFood.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitleFood.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleFood.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitleFood.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleFood.Location = new System.Drawing.Point(0, 0);
            this.labelTitleFood.Name = "labelTitleFood";
            this.labelTitleFood.Size = new System.Drawing.Size(693, 20);
            this.labelTitleFood.TabIndex = 52;
            this.labelTitleFood.Text = "Spisning";
            this.labelTitleFood.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(3, 55);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(87, 27);
            this.label3.TabIndex = 1;
            this.label3.Text = "1. point";
            // 
            // pufSchemaQuestionSleepConnected
            // 
            this.pufSchemaQuestionSleepConnected.Answer = null;
            this.pufSchemaQuestionSleepConnected.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionSleepConnected.Description = "Barnet er i stand til at sove mindst 3 timer i sammenhæng - nat eller dag";
            this.pufSchemaQuestionSleepConnected.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionSleepConnected.Location = new System.Drawing.Point(0, 110);
            this.pufSchemaQuestionSleepConnected.Name = "pufSchemaQuestionSleepConnected";
            this.pufSchemaQuestionSleepConnected.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionSleepConnected, true);
            this.pufSchemaQuestionSleepConnected.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionSleepConnected.TabIndex = 51;
            this.pufSchemaQuestionSleepConnected.Title = "Sammenhængende søvn";
            // 
            // pufSchemaQuestionSleepIn
            // 
            this.pufSchemaQuestionSleepIn.Answer = null;
            this.pufSchemaQuestionSleepIn.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.pufSchemaQuestionSleepIn.Description = "Barnet falder i søvn inden for 1 time";
            this.pufSchemaQuestionSleepIn.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionSleepIn.Location = new System.Drawing.Point(0, 75);
            this.pufSchemaQuestionSleepIn.Name = "pufSchemaQuestionSleepIn";
            this.pufSchemaQuestionSleepIn.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionSleepIn, true);
            this.pufSchemaQuestionSleepIn.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionSleepIn.TabIndex = 50;
            this.pufSchemaQuestionSleepIn.Title = "Indsovning";
            // 
            // pufSchemaQuestionSleepRythm
            // 
            this.pufSchemaQuestionSleepRythm.Answer = null;
            this.pufSchemaQuestionSleepRythm.BackColor = System.Drawing.Color.White;
            this.pufSchemaQuestionSleepRythm.Description = "Nogenlunde fast rytme for, hvornår barnet sover, og hvornår det er vågen";
            this.pufSchemaQuestionSleepRythm.Dock = System.Windows.Forms.DockStyle.Top;
            this.pufSchemaQuestionSleepRythm.Location = new System.Drawing.Point(0, 40);
            this.pufSchemaQuestionSleepRythm.Name = "pufSchemaQuestionSleepRythm";
            this.pufSchemaQuestionSleepRythm.NormalAnswer = PrireRel.ObdeRa.Child.BM.PUFSchema.PUFSchemaDataObject.Answers.Yes;
            this.guiWatcher1.SetNotifyOnChange(this.pufSchemaQuestionSleepRythm, true);
            this.pufSchemaQuestionSleepRythm.Size = new System.Drawing.Size(693, 35);
            this.pufSchemaQuestionSleepRythm.TabIndex = 49;
            this.pufSchemaQuestionSleepRythm.Title = "Fast søvnrytme";
            // 
            // panelTitleSleep
            // 
            this.panelTitleSleep.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitleSleep.BackColor2 = System.Drawing.Color.White;
            this.panelTitleSleep.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitleSleep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitleSleep.Controls.Add(this.labelTitleSleep);
            this.panelTitleSleep.Controls.Add(this.labelPoints1);
            this.panelTitleSleep.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitleSleep.Location = new System.Drawing.Point(0, 20);
            this.panelTitleSleep.Name = "panelTitleSleep";
            this.panelTitleSleep.Size = new System.Drawing.Size(693, 20);
            this.panelTitleSleep.TabIndex = 4;
            // 
            // labelTitleSleep
            // 
            this.labelTitleSleep.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleSleep.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitleSleep.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleSleep.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitleSleep.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleSleep.Location = new System.Drawing.Point(0, 0);
            this.labelTitleSleep.Name = "labelTitleSleep";
            this.labelTitleSleep.Size = new System.Drawing.Size(693, 20);
            this.labelTitleSleep.TabIndex = 52;
            this.labelTitleSleep.Text = "Søvn";
            this.labelTitleSleep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // labelPoints1
            // 
            this.labelPoints1.BackColor = System.Drawing.Color.Transparent;
            this.labelPoints1.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPoints1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelPoints1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPoints1.Location = new System.Drawing.Point(3, 55);
            this.labelPoints1.Name = "labelPoints1";
            this.labelPoints1.Size = new System.Drawing.Size(87, 27);
            this.labelPoints1.TabIndex = 1;
            this.labelPoints1.Text = "1. point";
            // 
            // panelSubInfo
            // 
            this.panelSubInfo.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panelSubInfo.BackColor2 = System.Drawing.Color.White;
            this.panelSubInfo.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelSubInfo.Controls.Add(this.panelAgeCorrected);
            this.panelSubInfo.Controls.Add(this.panelAgeAtExamination);
            this.panelSubInfo.Controls.Add(this.panelGA);
            this.panelSubInfo.Controls.Add(this.labelBirthday);
            this.panelSubInfo.Controls.Add(this.panelBirthday);
            this.panelSubInfo.Controls.Add(this.label4);
            this.panelSubInfo.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelSubInfo.Location = new System.Drawing.Point(0, 0);
            this.panelSubInfo.Name = "panelSubInfo";
            this.panelSubInfo.Size = new System.Drawing.Size(693, 20);
            this.panelSubInfo.TabIndex = 56;
            // 
            // panelAgeCorrected
            // 
            this.panelAgeCorrected.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelAgeCorrected.BackColor = System.Drawing.Color.Transparent;
            this.panelAgeCorrected.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelAgeCorrected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelAgeCorrected.Controls.Add(this.labelAgeCorrectedForGA);
            this.panelAgeCorrected.Location = new System.Drawing.Point(490, 0);
            this.panelAgeCorrected.Name = "panelAgeCorrected";
            this.panelAgeCorrected.Size = new System.Drawing.Size(203, 20);
            this.panelAgeCorrected.TabIndex = 60;
            // 
            // labelAgeCorrectedForGA
            // 
            this.labelAgeCorrectedForGA.BackColor = System.Drawing.Color.Transparent;
            this.labelAgeCorrectedForGA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAgeCorrectedForGA.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAgeCorrectedForGA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAgeCorrectedForGA.Location = new System.Drawing.Point(2, 2);
            this.labelAgeCorrectedForGA.Name = "labelAgeCorrectedForGA";
            this.labelAgeCorrectedForGA.Size = new System.Drawing.Size(210, 16);
            this.labelAgeCorrectedForGA.TabIndex = 59;
            this.labelAgeCorrectedForGA.Text = "Alder korrigeret for GA XX, XXX";
            // 
            // panelAgeAtExamination
            // 
            this.panelAgeAtExamination.BackColor = System.Drawing.Color.Transparent;
            this.panelAgeAtExamination.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelAgeAtExamination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelAgeAtExamination.Controls.Add(this.labelAgeAtExamination);
            this.panelAgeAtExamination.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelAgeAtExamination.Location = new System.Drawing.Point(270, 0);
            this.panelAgeAtExamination.Name = "panelAgeAtExamination";
            this.panelAgeAtExamination.Size = new System.Drawing.Size(220, 20);
            this.panelAgeAtExamination.TabIndex = 59;
            // 
            // labelAgeAtExamination
            // 
            this.labelAgeAtExamination.BackColor = System.Drawing.Color.Transparent;
            this.labelAgeAtExamination.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAgeAtExamination.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAgeAtExamination.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAgeAtExamination.Location = new System.Drawing.Point(2, 2);
            this.labelAgeAtExamination.Name = "labelAgeAtExamination";
            this.labelAgeAtExamination.Size = new System.Drawing.Size(220, 16);
            this.labelAgeAtExamination.TabIndex = 59;
            this.labelAgeAtExamination.Text = "Alder ved us. (mdr., dage) XX, XXX";
            // 
            // panelGA
            // 
            this.panelGA.BackColor = System.Drawing.Color.Transparent;
            this.panelGA.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelGA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelGA.Controls.Add(this.labelGA);
            this.panelGA.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelGA.Location = new System.Drawing.Point(170, 0);
            this.panelGA.Name = "panelGA";
            this.panelGA.Size = new System.Drawing.Size(100, 20);
            this.panelGA.TabIndex = 58;
            // 
            // labelGA
            // 
            this.labelGA.BackColor = System.Drawing.Color.Transparent;
            this.labelGA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelGA.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelGA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelGA.Location = new System.Drawing.Point(2, 2);
            this.labelGA.Name = "labelGA";
            this.labelGA.Size = new System.Drawing.Size(95, 16);
            this.labelGA.TabIndex = 59;
            this.labelGA.Text = "GA (uger) XXX";
            // 
            // labelBirthday
            // 
            this.labelBirthday.BackColor = System.Drawing.Color.Transparent;
            this.labelBirthday.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBirthday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelBirthday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBirthday.Location = new System.Drawing.Point(2, 2);
            this.labelBirthday.Name = "labelBirthday";
            this.labelBirthday.Size = new System.Drawing.Size(167, 16);
            this.labelBirthday.TabIndex = 54;
            this.labelBirthday.Text = "Fødselsdag (md, år) XX, XX";
            // 
            // panelBirthday
            // 
            this.panelBirthday.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelBirthday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBirthday.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelBirthday.Location = new System.Drawing.Point(0, 0);
            this.panelBirthday.Name = "panelBirthday";
            this.panelBirthday.Size = new System.Drawing.Size(170, 20);
            this.panelBirthday.TabIndex = 57;
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Verdana", 7F);
            this.label4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label4.Location = new System.Drawing.Point(3, 55);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(87, 27);
            this.label4.TabIndex = 1;
            this.label4.Text = "1. point";
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.buttonSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 572);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(710, 48);
            this.panelBottom.TabIndex = 1;
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.Enabled = false;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(614, 16);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(88, 20);
            this.buttonSave.TabIndex = 1;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new System.EventHandler(this.buttonSave_Click);
            // 
            // panelTop
            // 
            this.panelTop.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTop.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTop.Controls.Add(this.labelValidationHeader);
            this.panelTop.Controls.Add(this.labelWarning);
            this.panelTop.Controls.Add(this.labelInstructions);
            this.panelTop.Controls.Add(this.simpleDateTimePickerVisitationonDate);
            this.panelTop.Controls.Add(this.labelVisitCreator);
            this.panelTop.Controls.Add(this.labelCreateDate);
            this.panelTop.Controls.Add(this.labelVisitCreatorValue);
            this.panelTop.Controls.Add(this.labelVisitationDate);
            this.panelTop.Controls.Add(this.labelVisitCreateDateValue);
            this.panelTop.Controls.Add(this.labelSchemaTitle);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(710, 60);
            this.panelTop.TabIndex = 0;
            // 
            // labelValidationHeader
            // 
            this.labelValidationHeader.BackColor = System.Drawing.Color.Transparent;
            this.labelValidationHeader.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelValidationHeader.ForeColor = System.Drawing.Color.Black;
            this.labelValidationHeader.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidationHeader.Location = new System.Drawing.Point(135, 24);
            this.labelValidationHeader.Name = "labelValidationHeader";
            this.labelValidationHeader.Size = new System.Drawing.Size(10, 16);
            this.labelValidationHeader.TabIndex = 16;
            this.labelValidationHeader.Text = "A";
            this.labelValidationHeader.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelWarning
            // 
            this.labelWarning.BackColor = System.Drawing.Color.Transparent;
            this.labelWarning.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelWarning.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelWarning.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelWarning.Location = new System.Drawing.Point(9, 43);
            this.labelWarning.Name = "labelWarning";
            this.labelWarning.Size = new System.Drawing.Size(257, 16);
            this.labelWarning.TabIndex = 54;
            this.labelWarning.Text = "Alder ikke mellem 9-11 mdr på besøgsdato!";
            this.labelWarning.Visible = false;
            // 
            // labelInstructions
            // 
            this.labelInstructions.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.labelInstructions.BackColor = System.Drawing.Color.Transparent;
            this.labelInstructions.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelInstructions.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelInstructions.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelInstructions.Location = new System.Drawing.Point(211, 43);
            this.labelInstructions.Name = "labelInstructions";
            this.labelInstructions.Size = new System.Drawing.Size(496, 16);
            this.labelInstructions.TabIndex = 53;
            this.labelInstructions.Text = "Det sædvanlige svar i forhold til alderen er markeret med et mørkegrønt felt.";
            this.labelInstructions.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // simpleDateTimePickerVisitationonDate
            // 
            this.simpleDateTimePickerVisitationonDate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerVisitationonDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerVisitationonDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVisitationonDate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerVisitationonDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVisitationonDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerVisitationonDate.FourDigitYear = false;
            this.simpleDateTimePickerVisitationonDate.Location = new System.Drawing.Point(81, 24);
            this.simpleDateTimePickerVisitationonDate.Name = "simpleDateTimePickerVisitationonDate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerVisitationonDate, true);
            this.simpleDateTimePickerVisitationonDate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVisitationonDate.TabIndex = 6;
            this.simpleDateTimePickerVisitationonDate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelVisitCreator
            // 
            this.labelVisitCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitCreator.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelVisitCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitCreator.Location = new System.Drawing.Point(596, 8);
            this.labelVisitCreator.Name = "labelVisitCreator";
            this.labelVisitCreator.Size = new System.Drawing.Size(28, 16);
            this.labelVisitCreator.TabIndex = 3;
            this.labelVisitCreator.Text = "Af";
            // 
            // labelCreateDate
            // 
            this.labelCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateDate.Location = new System.Drawing.Point(444, 8);
            this.labelCreateDate.Name = "labelCreateDate";
            this.labelCreateDate.Size = new System.Drawing.Size(72, 16);
            this.labelCreateDate.TabIndex = 1;
            this.labelCreateDate.Text = "Opret dato";
            // 
            // labelVisitCreatorValue
            // 
            this.labelVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitCreatorValue.Location = new System.Drawing.Point(628, 8);
            this.labelVisitCreatorValue.Name = "labelVisitCreatorValue";
            this.labelVisitCreatorValue.Size = new System.Drawing.Size(73, 16);
            this.labelVisitCreatorValue.TabIndex = 4;
            this.labelVisitCreatorValue.Text = "Login-navn";
            // 
            // labelVisitationDate
            // 
            this.labelVisitationDate.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitationDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitationDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelVisitationDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitationDate.Location = new System.Drawing.Point(8, 25);
            this.labelVisitationDate.Name = "labelVisitationDate";
            this.labelVisitationDate.Size = new System.Drawing.Size(88, 16);
            this.labelVisitationDate.TabIndex = 5;
            this.labelVisitationDate.Text = "Besøgsdato";
            // 
            // labelVisitCreateDateValue
            // 
            this.labelVisitCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelVisitCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitCreateDateValue.Location = new System.Drawing.Point(516, 8);
            this.labelVisitCreateDateValue.Name = "labelVisitCreateDateValue";
            this.labelVisitCreateDateValue.Size = new System.Drawing.Size(77, 16);
            this.labelVisitCreateDateValue.TabIndex = 2;
            this.labelVisitCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelSchemaTitle
            // 
            this.labelSchemaTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelSchemaTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSchemaTitle.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelSchemaTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSchemaTitle.Location = new System.Drawing.Point(8, 8);
            this.labelSchemaTitle.Name = "labelSchemaTitle";
            this.labelSchemaTitle.Size = new System.Drawing.Size(381, 16);
            this.labelSchemaTitle.TabIndex = 0;
            this.labelSchemaTitle.Text = "PUF - Skemaet bruges for børn mellem 9-11 måneder";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // PUFSchemaControl
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "PUFSchemaControl";
            this.Size = new System.Drawing.Size(710, 620);
            this.panelMid.ResumeLayout(false);
            this.panelDetail.ResumeLayout(false);
            this.panelComment.ResumeLayout(false);
            this.panelComment.PerformLayout();
            this.panelTitleLanguage.ResumeLayout(false);
            this.panelTitleCommunication.ResumeLayout(false);
            this.panelTitleMotor.ResumeLayout(false);
            this.panelTitleAttention.ResumeLayout(false);
            this.panelTitleInterest.ResumeLayout(false);
            this.panelTitelEmotional.ResumeLayout(false);
            this.panelTitleFood.ResumeLayout(false);
            this.panelTitleSleep.ResumeLayout(false);
            this.panelSubInfo.ResumeLayout(false);
            this.panelAgeCorrected.ResumeLayout(false);
            this.panelAgeAtExamination.ResumeLayout(false);
            this.panelGA.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.panelBottom.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}
