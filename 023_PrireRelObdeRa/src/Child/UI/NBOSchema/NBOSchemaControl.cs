/*
 * Displays and edits one NBO schema record: a visit date, who was present, eighteen question rows
 * each holding an answer and, for most of them, a guidance comment, four AMOR text fields,
 * recommendations and comments. A caller prepares the control with initializeGUI for a new record,
 * which also stores the birth date that IsValid checks against, or with FillGUI for an existing
 * one. It reads the record back with FillDataObj and gates saving with IsValid and
 * ConfigureSchemaSaveOption. Edits in watched controls surface as ContentChanged through
 * guiWatcher1, and the Save button surfaces as Save. The age helpers compare birth date and visit
 * date to flag a child older than six months.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using log4net;

using static PrireRel.Framework.Statics;
using PrireRel.ObdeRa.Child.BM.NBOSchema;
using PrireRel.ObdeRa.Child.UI.GrowthChart;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Data;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.NBOSchema
{
    /// <summary>
    /// This user control is the control for where the UI of the NBO Schema is. 
    /// </summary>
    public class NBOSchemaControl : UserControl
    {
        /// <summary>
        /// Raised from buttonSave_Click with the button's own sender and event args; the owner does
        /// the actual persisting.
        /// </summary>
        internal event EventHandler Save;
        /// <summary>
        /// Forwarded from guiWatcher1, which reports edits in every control registered with
        /// SetNotifyOnChange in InitializeComponent (question rows, text boxes, check boxes and the
        /// date picker).
        /// </summary>
        internal event EventHandler ContentChanged;
        private System.ComponentModel.IContainer components;
        private PrireRel.ObdeRa.Controls.Panel panelBottom;
        private System.Windows.Forms.Panel panelMid;
        private GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.Panel panelTop;

        /// <summary>
        /// Visit date; its DateTime feeds the six-month age checks in FillCalculatedInfo and
        /// IsValid.
        /// </summary>
        internal SimpleDateTimePicker simpleDateTimePickerVisitationonDate;
        private PrireRel.ObdeRa.Controls.Label labelCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelSchemaTitle;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreator;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreatorValue;
        private PrireRel.ObdeRa.Controls.Label labelVisitCreateDateValue;
        private PrireRel.ObdeRa.Controls.Label labelWarning;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxRecommendations;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private System.Windows.Forms.Panel panelDetail;
        internal PrireRel.Controls.GUIValidator guiValidator1;
        private PrireRel.ObdeRa.Controls.Label labelValidationHeader;
        private PrireRel.ObdeRa.Controls.Label labelInstructions;
        private ErrorProvider errorProvider1;
        private PrireRel.ObdeRa.Controls.Panel panelHeadLines;
        private PrireRel.ObdeRa.Controls.Label labelPoints1;
        private WELDAZO.Controls.Panel panelSubInfoBirthday;
        private PrireRel.ObdeRa.Controls.Panel panelSubInfo;
        private PrireRel.ObdeRa.Controls.Label label4;
        private PrireRel.ObdeRa.Controls.Label labelBirthday;
        private WELDAZO.Controls.Panel panelSubInfoParity;
        private PrireRel.ObdeRa.Controls.Label labelParity;
        private WELDAZO.Controls.Panel panelSubInfoGA;
        private PrireRel.ObdeRa.Controls.Label labelGA;
        private PrireRel.ObdeRa.Controls.Panel panelTitleComment;
        private PrireRel.ObdeRa.Controls.Label labelTitleComment;
        private PrireRel.ObdeRa.Controls.Panel panelComment;
        private PrireRel.ObdeRa.Controls.Label labelVisitationDate;
        private PrireRel.ObdeRa.Controls.Label labelRecommendations;
        private WELDAZO.Controls.Panel panelSubInfoApgar;
        private PrireRel.ObdeRa.Controls.Label labelApgar;
        private WELDAZO.Controls.Panel panelTitel3;
        private PrireRel.ObdeRa.Controls.Label labelTitel3;
        private WELDAZO.Controls.Panel panelTitel2;
        private PrireRel.ObdeRa.Controls.Label labelTitel2;
        private WELDAZO.Controls.Panel panelTitel1;
        private PrireRel.ObdeRa.Controls.Label labelTitel1;
        private NBOSchemaQuestion nboSchemaQuestion5;
        private NBOSchemaQuestion nboSchemaQuestion4;
        private NBOSchemaQuestion nboSchemaQuestion3;
        private NBOSchemaQuestion nboSchemaQuestion2;
        private NBOSchemaQuestion nboSchemaQuestion1;
        private NBOSchemaQuestion nboSchemaQuestion8;
        private NBOSchemaQuestion nboSchemaQuestion7;
        private NBOSchemaQuestion nboSchemaQuestion6;
        private NBOSchemaQuestion nboSchemaQuestion13;
        private NBOSchemaQuestion nboSchemaQuestion12;
        private NBOSchemaQuestion nboSchemaQuestion11;
        private NBOSchemaQuestion nboSchemaQuestion10;
        private NBOSchemaQuestion nboSchemaQuestion9;
        private NBOSchemaQuestion nboSchemaQuestion14;
        private NBOSchemaQuestion nboSchemaQuestion18;
        private NBOSchemaQuestion nboSchemaQuestion17;
        private NBOSchemaQuestion nboSchemaQuestion16;
        private NBOSchemaQuestion nboSchemaQuestion15;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAmorR;
        private PrireRel.ObdeRa.Controls.Label labelAmorR;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAmorO;
        private PrireRel.ObdeRa.Controls.Label labelAmorO;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAmorM;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxAmorA;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxComments;
        private PrireRel.ObdeRa.Controls.Label labelAmorM;
        private PrireRel.ObdeRa.Controls.Label labelAmorA;
        private PrireRel.ObdeRa.Controls.Label labelComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxOthersPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFatherPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherPresent;
        private PrireRel.ObdeRa.Controls.Label label3;
        private PrireRel.ObdeRa.Controls.TextBox textBoxGestationAge;
        private PrireRel.ObdeRa.Controls.TextBox textBoxApgar;
        private PrireRel.ObdeRa.Controls.TextBox textBoxParity;
        private PrireRel.ObdeRa.Controls.TextBox textBoxGestationAgeDays;
        private PrireRel.ObdeRa.Controls.Label label1;
        private PrireRel.ObdeRa.Controls.Label labelGADays;
        /// <summary>
        /// Birth date used by IsValid's age check; only initializeGUI assigns it, so until then it
        /// holds default(DateTime).
        /// </summary>
        private DateTime birthDate;

        /// <summary>
        /// Used by FillSaveInfo to record a missing person lookup.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Initializes a new instance of the <see cref="NBOSchemaControl"/> class.
        /// </summary>
        public NBOSchemaControl()
          : base()
        {
            // Must run first: every control referenced below is created here.
            InitializeComponent();

            // Clears the header label's designer text and resets each question's validation label;
            // the lines after it attach custom validators to the GA weeks, GA days and Apgar
            // boxes, reusing any validation schema already registered for the box or adding one if
            // GetValidationSchema returns null.
            setValidatingLabels();

            // Bottom line
            labelWarning.ForeColor = Colors.SundOrange;

            (guiValidator1.GetValidationSchema(textBoxGestationAge) ?? guiValidator1.AddTextBox(textBoxGestationAge)).AddCustomValidator(new GrowthChartZedGestationAgeValidator(textBoxGestationAge));
            (guiValidator1.GetValidationSchema(textBoxGestationAgeDays) ?? guiValidator1.AddTextBox(textBoxGestationAgeDays)).AddCustomValidator(new GrowthChartZedGestationAgeDaysValidator(textBoxGestationAgeDays));
            (guiValidator1.GetValidationSchema(textBoxApgar) ?? guiValidator1.AddTextBox(textBoxApgar)).AddCustomValidator(new GrowthChartZedApgarValidator(textBoxApgar));
        }

        #region Save

        /// <summary>
        /// Wired to buttonSave.Click in InitializeComponent; the button starts disabled and is
        /// enabled by ConfigureSchemaSaveOption.
        /// </summary>
        private void buttonSave_Click(object sender, System.EventArgs e)
        {
            Save(sender, e);
        }

        #endregion

        #region Content Changed

        /// <summary>
        /// Null-conditional invoke, so edits before anyone subscribes are simply dropped.
        /// </summary>
        private void guiWatcher1_ContentChanged(object sender, System.EventArgs e)
        {
            ContentChanged?.Invoke(sender, e);
        }

        // Det er i denne metode man tester, om man kan gemme, og tilgå knapperne.
        internal void ConfigureSchemaSaveOption(NBOSchemaDataObject obj, bool hasContentChanged)
        {
            // In both branches the button ends up enabled exactly when hasContentChanged is true;
            // whether obj is null does not change the outcome.
            if (obj != null)
            {
                // Hvis der er blevet ændret noget.
                if (hasContentChanged == true)
                {
                    buttonSave.Enabled = true;
                }
                else
                {
                    buttonSave.Enabled = false;
                }
            }
            else
            {
                buttonSave.Enabled = hasContentChanged;
            }
        }

        /// <summary>
        /// Shows month without leading zero and four-digit year, e.g. a birth on 15 March 2024
        /// gives "3, 2024". Uses the birthDate argument, not the stored field.
        /// </summary>
        internal void FillCalculatedInfo(DateTime birthDate)
        {
            labelBirthday.Text = string.Format("Fødselsdag (md, år): {0}", birthDate.ToString("M, yyyy"));

            labelWarning.Visible = false;
            // The warning is hidden first so it clears when the date changes back; a picker still
            // at DateTime.MinValue means no visit date, so the age test is skipped.
            if (simpleDateTimePickerVisitationonDate.DateTime != DateTime.MinValue && ChildIsTooOld(birthDate, simpleDateTimePickerVisitationonDate.DateTime))
            {
                labelWarning.Visible = true;  // show message "Alder ikke over 6 mdr på besøgsdato!"
            }
        }

        /// <summary>
        /// Raw text, not parsed; IsValid only tests whether it is empty.
        /// </summary>
        internal string GAWeeks
        {
            get { return textBoxGestationAge.Text; }
            set { textBoxGestationAge.Text = value; }
        }

        internal string GADays
        {
            get { return textBoxGestationAgeDays.Text; }
            set { textBoxGestationAgeDays.Text = value; }
        }

        internal string Apgar
        {
            get { return textBoxApgar.Text; }
            set { textBoxApgar.Text = value; }
        }

        internal string Parity
        {
            get { return textBoxParity.Text; }
            set { textBoxParity.Text = value; }
        }

        /// <summary>
        /// Too old means past six whole months by even a day. Born 10 Jan, visited 10 Jul: months
        /// 6, days 0, not too old; visited 11 Jul: days 1, too old.
        /// </summary>
        private bool ChildIsTooOld(DateTime birthDate, DateTime dt)
        {
            int months = AgeAtDateMonths(birthDate, dt);
            int days = AgeAtDateDays(birthDate, dt);

            // Child is more than 6 months or 6 months + more than 0 days
            if (months > 6 || (months == 6 && days > 0))
                return true;
            else
                return false;
        }

        /// <summary>
        /// Counts completed calendar months. Born 31 Jan 2024, date 15 Mar 2024: 3 minus 1 gives 2,
        /// then day 15 &lt; 31 drops it to 1.
        /// </summary>
        private int AgeAtDateMonths(DateTime dob, DateTime when)
        {
            DateTime now = when;
            int months = now.Month - dob.Month;
            int years = now.Year - dob.Year;

            // The current month is not complete until the day of month reaches the birth day.
            if (now.Day < dob.Day)
                months -= 1;

            // Borrows a year when the month difference goes negative: born 5 Nov 2023, date 10 Feb
            // 2024 gives -9 months and 1 year, corrected to 3 months and 0 years.
            if (months < 0)
            {
                years -= 1;
                months += 12;
            }

            return months + (years * 12);
        }

        /// <summary>
        /// Recomputes the same completed months, adds them to the birth date and returns the days
        /// left over. Born 31 Jan 2024, date 15 Mar 2024: 1 month, AddMonths clamps to 29 Feb 2024,
        /// and 15 days remain.
        /// </summary>
        private int AgeAtDateDays(DateTime dob, DateTime when)
        {
            DateTime now = when;
            int months = now.Month - dob.Month;
            int years = now.Year - dob.Year;

            if (now.Day < dob.Day)
                months -= 1;

            if (months < 0)
            {
                years -= 1;
                months += 12;
            }

            DateTime calcdate = dob.AddMonths(years * 12 + months);

            // Days takes whole days of the TimeSpan, so a time-of-day difference under 24 hours
            // adds nothing.
            return (now - calcdate).Days;
        }

        #endregion

        #region FillGUI

        /// <summary>
        /// obj is dereferenced throughout, so it must not be null. Creator and creation date come
        /// from FillSaveInfo before the editable fields.
        /// </summary>
        internal void FillGUI(NBOSchemaDataObject obj)
        {
            FillSaveInfo(obj);

            simpleDateTimePickerVisitationonDate.Value = obj.VisitationDate;

            // Only Present.Yes checks a box; every other value leaves it unchecked.
            checkBoxMotherPresent.Checked = (obj.MotherPresent == NBOSchemaDataObject.Present.Yes ? true : false);
            checkBoxFatherPresent.Checked = (obj.FatherPresent == NBOSchemaDataObject.Present.Yes ? true : false);
            checkBoxOthersPresent.Checked = (obj.OthersPresent == NBOSchemaDataObject.Present.Yes ? true : false);

            nboSchemaQuestion1.Answer = obj.Section1;
            nboSchemaQuestion2.Answer = obj.Section2;
            nboSchemaQuestion3.Answer = obj.Section3;
            nboSchemaQuestion4.Answer = obj.Section4;
            nboSchemaQuestion5.Answer = obj.Section5;
            nboSchemaQuestion6.Answer = obj.Section6;
            nboSchemaQuestion7.Answer = obj.Section7;
            nboSchemaQuestion8.Answer = obj.Section8;
            nboSchemaQuestion9.Answer = obj.Section9;
            nboSchemaQuestion10.Answer = obj.Section10;
            nboSchemaQuestion11.Answer = obj.Section11;
            nboSchemaQuestion12.Answer = obj.Section12;
            nboSchemaQuestion13.Answer = obj.Section13;
            nboSchemaQuestion14.Answer = obj.Section14;
            nboSchemaQuestion15.Answer = obj.Section15;
            nboSchemaQuestion16.Answer = obj.Section16;
            nboSchemaQuestion17.Answer = obj.Section17;
            nboSchemaQuestion18.Answer = obj.Section18;

            // Guidance text maps to questions 1–6, 9–12 and 14–18; questions 7, 8 and 13 have no
            // guide field and keep the empty comment set in the designer. FillDataObj mirrors this
            // mapping.
            nboSchemaQuestion1.Comment = obj.GuideSleepPatterns;
            nboSchemaQuestion2.Comment = obj.GuideSleepProtection;
            nboSchemaQuestion3.Comment = obj.GuideMuscleTonus;
            nboSchemaQuestion4.Comment = obj.GuideSignsOfHunger;
            nboSchemaQuestion5.Comment = obj.GuideTouchContact;
            nboSchemaQuestion6.Comment = obj.GuideSleepPosition;
            nboSchemaQuestion9.Comment = obj.GuideSocialReciprocity;
            nboSchemaQuestion10.Comment = obj.GuideSight;
            nboSchemaQuestion11.Comment = obj.GuideHearing;
            nboSchemaQuestion12.Comment = obj.GuideCommunicationSignals;
            nboSchemaQuestion14.Comment = obj.GuideCryingAndComfort;
            nboSchemaQuestion15.Comment = obj.GuideSelfCalming;
            nboSchemaQuestion16.Comment = obj.GuideOrganizationOfStages;
            nboSchemaQuestion17.Comment = obj.GuideLimitationOfStimulation;
            nboSchemaQuestion18.Comment = obj.GuideSupport;

            textBoxAmorA.Text = obj.AmorA;
            textBoxAmorM.Text = obj.AmorM;
            textBoxAmorO.Text = obj.AmorO;
            textBoxAmorR.Text = obj.AmorR;

            textBoxRecommendations.Text = obj.Recomendations;
            textBoxComments.Text = obj.Comments;
        }

        /// <summary>
        /// Looks up the person by obj.DocumentedBy and casts the result to DentistObject. When the
        /// lookup returns null, a warning is logged and "?" is shown instead of initials. The
        /// creation date is always shown as dd-MM-yyyy.
        /// </summary>
        internal void FillSaveInfo(NBOSchemaDataObject obj)
        {
            // Get the initials of the dentist.
            PrireRel.General.DentistObject dentist = (PrireRel.General.DentistObject)DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy);
            if (dentist == null)
            {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                labelVisitCreatorValue.Text = "?";
            }
            else
            {
                labelVisitCreatorValue.Text = dentist.Initials;
            }
            labelVisitCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");
        }
        #endregion

        #region FillDataObj

        /// <summary>
        /// Writes into the passed object and returns that same instance. An unchecked box is stored
        /// as Present.No, so a round trip through FillGUI and FillDataObj turns any value other
        /// than Yes into No.
        /// </summary>
        internal NBOSchemaDataObject FillDataObj(NBOSchemaDataObject obj)
        {
            obj.VisitationDate = simpleDateTimePickerVisitationonDate.Value;

            obj.MotherPresent = (checkBoxMotherPresent.Checked == true ? NBOSchemaDataObject.Present.Yes : NBOSchemaDataObject.Present.No);
            obj.FatherPresent = (checkBoxFatherPresent.Checked == true ? NBOSchemaDataObject.Present.Yes : NBOSchemaDataObject.Present.No);
            obj.OthersPresent = (checkBoxOthersPresent.Checked == true ? NBOSchemaDataObject.Present.Yes : NBOSchemaDataObject.Present.No);

            obj.Section1 = nboSchemaQuestion1.Answer;
            obj.Section2 = nboSchemaQuestion2.Answer;
            obj.Section3 = nboSchemaQuestion3.Answer;
            obj.Section4 = nboSchemaQuestion4.Answer;
            obj.Section5 = nboSchemaQuestion5.Answer;
            obj.Section6 = nboSchemaQuestion6.Answer;
            obj.Section7 = nboSchemaQuestion7.Answer;
            obj.Section8 = nboSchemaQuestion8.Answer;
            obj.Section9 = nboSchemaQuestion9.Answer;
            obj.Section10 = nboSchemaQuestion10.Answer;
            obj.Section11 = nboSchemaQuestion11.Answer;
            obj.Section12 = nboSchemaQuestion12.Answer;
            obj.Section13 = nboSchemaQuestion13.Answer;
            obj.Section14 = nboSchemaQuestion14.Answer;
            obj.Section15 = nboSchemaQuestion15.Answer;
            obj.Section16 = nboSchemaQuestion16.Answer;
            obj.Section17 = nboSchemaQuestion17.Answer;
            obj.Section18 = nboSchemaQuestion18.Answer;

            obj.GuideSleepPatterns = nboSchemaQuestion1.Comment;
            obj.GuideSleepProtection = nboSchemaQuestion2.Comment;
            obj.GuideMuscleTonus = nboSchemaQuestion3.Comment;
            obj.GuideSignsOfHunger = nboSchemaQuestion4.Comment;
            obj.GuideTouchContact = nboSchemaQuestion5.Comment;
            obj.GuideSleepPosition = nboSchemaQuestion6.Comment;
            obj.GuideSocialReciprocity = nboSchemaQuestion9.Comment;
            obj.GuideSight = nboSchemaQuestion10.Comment;
            obj.GuideHearing = nboSchemaQuestion11.Comment;
            obj.GuideCommunicationSignals = nboSchemaQuestion12.Comment;
            obj.GuideCryingAndComfort = nboSchemaQuestion14.Comment;
            obj.GuideSelfCalming = nboSchemaQuestion15.Comment;
            obj.GuideOrganizationOfStages = nboSchemaQuestion16.Comment;
            obj.GuideLimitationOfStimulation = nboSchemaQuestion17.Comment;
            obj.GuideSupport = nboSchemaQuestion18.Comment;

            obj.AmorA = textBoxAmorA.Text;
            obj.AmorM = textBoxAmorM.Text;
            obj.AmorO = textBoxAmorO.Text;
            obj.AmorR = textBoxAmorR.Text;

            obj.Comments = textBoxComments.Text;
            obj.Recomendations = textBoxRecommendations.Text;

            return obj;
        }

        /// <summary>
        /// Clears earlier error marks, then collects every failure rather than stopping at the
        /// first. Rules: GA weeks is required when GA days or Apgar is filled; the visit date must
        /// parse; the child must not be past six months on that date, measured from the birthDate
        /// field; and each question row must pass its own IsValid.
        /// </summary>
        internal bool IsValid()
        {
            errorProvider1.Clear();

            bool isValid = true; // Skal sættes til false i det følgende dersom der er fejl.

            // Hvis der ikke er udfyldt inde i GA Feltet, men der er udfyldt i felterne bagefter
            if (string.IsNullOrEmpty(GAWeeks))
            {
                // Both GA messages can apply at once; they are joined with a newline into one
                // error on the weeks box.
                string errorMessage = "";
                if (!string.IsNullOrEmpty(GADays))
                {
                    errorMessage = "Uger skal udfyldes hvis dage er udfyldt.";
                    isValid = false;
                }
                if (!string.IsNullOrEmpty(Apgar))
                {
                    if (errorMessage.Length > 0) errorMessage += Environment.NewLine;
                    errorMessage += "Uger skal udfyldes hvis apgar er udfyldt.";
                    isValid = false;
                }
                if (errorMessage.Length > 0)
                {
                    errorProvider1.SetError(textBoxGestationAge, errorMessage);
                }
            }

            if (!simpleDateTimePickerVisitationonDate.CanTextParseAsDate)
            {
                errorProvider1.SetError(labelValidationHeader, "Mangler at udfylde dato");
                isValid = false;
            }

            // The same label also carries the missing-date error, but only one of the two can
            // apply because this check requires a parsable date.
            if (simpleDateTimePickerVisitationonDate.CanTextParseAsDate && ChildIsTooOld(birthDate, simpleDateTimePickerVisitationonDate.DateTime))
            {
                errorProvider1.SetError(labelValidationHeader, "Barnet er ældre end 6 måneder på besøgsdato");
                isValid = false;
            }

            // Every item returned is cast to NBOSchemaQuestion; the loop calls IsValid on each one
            // even after a failure has been found.
            var sections = UIHelper.GetAllSubControlsByType(this, typeof(NBOSchemaQuestion));

            foreach (Control c in sections)
            {
                if (((NBOSchemaQuestion)c).IsValid() == false)
                {
                    isValid = false;
                }
            }

            if (isValid == false)
                return false;

            return true;
        }

        #endregion

        #region Validation

        /// <summary>
        /// Runs from the constructor, before any data is loaded.
        /// </summary>
        private void setValidatingLabels()
        {
            labelValidationHeader.Text = "";

            var sections = UIHelper.GetAllSubControlsByType(this, typeof(NBOSchemaQuestion));
            foreach (Control c in sections)
            {
                ((NBOSchemaQuestion)c).ResetValidationLabel();
            }
        }

        /// <summary>
        /// Attached to labelValidationHeader.Validating in InitializeComponent. The result is
        /// discarded and e.Cancel is never set, so focus is not held; only the error marks change.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, CancelEventArgs e)
        {
            IsValid();
        }
        #endregion

        /// <summary>
        /// Prepares a blank record: visit date today, creation date now, creator the logged-in
        /// user's initials. It must run before IsValid for the age check to use the real birth
        /// date.
        /// </summary>
        internal void initializeGUI(DateTime birthDate)
        {
            simpleDateTimePickerVisitationonDate.Value = System.DateTime.Today; // Sæt til i dag.
            labelVisitCreateDateValue.Text = System.DateTime.Now.ToString("dd-MM-yyyy");
            labelVisitCreatorValue.Text = TMCUser.Initials;

            this.birthDate = birthDate;
        }

        #region InitializeComponent
        /// <summary>
        /// Disposes the container holding guiValidator1, errorProvider1 and guiWatcher1, which were
        /// created with this.components.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. Within panelDetail the Dock=Top children stack in reverse order of
        /// adding, so panelSubInfo sits at the top, followed by the headline row, questions 1 to
        /// 18, the comment title and the comment panel. The GA, GA days, Apgar and parity boxes are
        /// marked numeric on guiValidator1. The save button starts disabled, and the picker holds a
        /// fixed designer date until initializeGUI or FillGUI sets it.
        /// </summary>
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelDetail = new System.Windows.Forms.Panel();
            this.panelComment = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxAmorR = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelAmorR = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxAmorO = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelAmorO = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxAmorM = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxAmorA = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxRecommendations = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelAmorM = new PrireRel.ObdeRa.Controls.Label();
            this.labelAmorA = new PrireRel.ObdeRa.Controls.Label();
            this.labelComments = new PrireRel.ObdeRa.Controls.Label();
            this.labelRecommendations = new PrireRel.ObdeRa.Controls.Label();
            this.panelTitleComment = new PrireRel.ObdeRa.Controls.Panel();
            this.labelTitleComment = new PrireRel.ObdeRa.Controls.Label();
            this.nboSchemaQuestion18 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion17 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion16 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion15 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion14 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion13 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion12 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion11 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion10 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion9 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion8 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion7 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion6 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion5 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion4 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion3 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion2 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.nboSchemaQuestion1 = new PrireRel.ObdeRa.Child.UI.NBOSchema.NBOSchemaQuestion();
            this.panelHeadLines = new PrireRel.ObdeRa.Controls.Panel();
            this.panelTitel3 = new WELDAZO.Controls.Panel();
            this.labelTitel3 = new PrireRel.ObdeRa.Controls.Label();
            this.panelTitel2 = new WELDAZO.Controls.Panel();
            this.labelTitel2 = new PrireRel.ObdeRa.Controls.Label();
            this.panelTitel1 = new WELDAZO.Controls.Panel();
            this.labelTitel1 = new PrireRel.ObdeRa.Controls.Label();
            this.labelPoints1 = new PrireRel.ObdeRa.Controls.Label();
            this.panelSubInfo = new PrireRel.ObdeRa.Controls.Panel();
            this.panelSubInfoApgar = new WELDAZO.Controls.Panel();
            this.textBoxApgar = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelApgar = new PrireRel.ObdeRa.Controls.Label();
            this.panelSubInfoParity = new WELDAZO.Controls.Panel();
            this.textBoxParity = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelParity = new PrireRel.ObdeRa.Controls.Label();
            this.panelSubInfoGA = new WELDAZO.Controls.Panel();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxGestationAgeDays = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxGestationAge = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelGA = new PrireRel.ObdeRa.Controls.Label();
            this.labelGADays = new PrireRel.ObdeRa.Controls.Label();
            this.labelBirthday = new PrireRel.ObdeRa.Controls.Label();
            this.panelSubInfoBirthday = new WELDAZO.Controls.Panel();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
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
            this.panelTitleComment.SuspendLayout();
            this.panelHeadLines.SuspendLayout();
            this.panelTitel3.SuspendLayout();
            this.panelTitel2.SuspendLayout();
            this.panelTitel1.SuspendLayout();
            this.panelSubInfo.SuspendLayout();
            this.panelSubInfoApgar.SuspendLayout();
            this.panelSubInfoParity.SuspendLayout();
            this.panelSubInfoGA.SuspendLayout();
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
            this.panelDetail.Controls.Add(this.panelTitleComment);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion18);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion17);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion16);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion15);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion14);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion13);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion12);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion11);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion10);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion9);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion8);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion7);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion6);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion5);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion4);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion3);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion2);
            this.panelDetail.Controls.Add(this.nboSchemaQuestion1);
            this.panelDetail.Controls.Add(this.panelHeadLines);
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
            this.panelComment.Controls.Add(this.textBoxAmorR);
            this.panelComment.Controls.Add(this.labelAmorR);
            this.panelComment.Controls.Add(this.textBoxAmorO);
            this.panelComment.Controls.Add(this.labelAmorO);
            this.panelComment.Controls.Add(this.textBoxAmorM);
            this.panelComment.Controls.Add(this.textBoxAmorA);
            this.panelComment.Controls.Add(this.textBoxComments);
            this.panelComment.Controls.Add(this.textBoxRecommendations);
            this.panelComment.Controls.Add(this.labelAmorM);
            this.panelComment.Controls.Add(this.labelAmorA);
            this.panelComment.Controls.Add(this.labelComments);
            this.panelComment.Controls.Add(this.labelRecommendations);
            this.panelComment.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelComment.Location = new System.Drawing.Point(0, 700);
            this.panelComment.Name = "panelComment";
            this.panelComment.Size = new System.Drawing.Size(693, 350);
            this.panelComment.TabIndex = 97;
            // 
            // textBoxAmorR
            // 
            this.textBoxAmorR.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.textBoxAmorR.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAmorR.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxAmorR.Location = new System.Drawing.Point(86, 175);
            this.textBoxAmorR.MaxLength = 4096;
            this.textBoxAmorR.Multiline = true;
            this.textBoxAmorR.Name = "textBoxAmorR";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxAmorR, true);
            this.textBoxAmorR.Size = new System.Drawing.Size(600, 50);
            this.textBoxAmorR.TabIndex = 4;
            // 
            // labelAmorR
            // 
            this.labelAmorR.BackColor = System.Drawing.Color.Transparent;
            this.labelAmorR.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAmorR.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAmorR.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAmorR.Location = new System.Drawing.Point(2, 177);
            this.labelAmorR.Name = "labelAmorR";
            this.labelAmorR.Size = new System.Drawing.Size(88, 23);
            this.labelAmorR.TabIndex = 29;
            this.labelAmorR.Text = "R";
            // 
            // textBoxAmorO
            // 
            this.textBoxAmorO.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.textBoxAmorO.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAmorO.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxAmorO.Location = new System.Drawing.Point(86, 118);
            this.textBoxAmorO.MaxLength = 4096;
            this.textBoxAmorO.Multiline = true;
            this.textBoxAmorO.Name = "textBoxAmorO";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxAmorO, true);
            this.textBoxAmorO.Size = new System.Drawing.Size(600, 50);
            this.textBoxAmorO.TabIndex = 3;
            // 
            // labelAmorO
            // 
            this.labelAmorO.BackColor = System.Drawing.Color.Transparent;
            this.labelAmorO.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAmorO.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAmorO.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAmorO.Location = new System.Drawing.Point(2, 120);
            this.labelAmorO.Name = "labelAmorO";
            this.labelAmorO.Size = new System.Drawing.Size(88, 23);
            this.labelAmorO.TabIndex = 27;
            this.labelAmorO.Text = "O";
            // 
            // textBoxAmorM
            // 
            this.textBoxAmorM.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.textBoxAmorM.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAmorM.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxAmorM.Location = new System.Drawing.Point(86, 62);
            this.textBoxAmorM.MaxLength = 4096;
            this.textBoxAmorM.Multiline = true;
            this.textBoxAmorM.Name = "textBoxAmorM";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxAmorM, true);
            this.textBoxAmorM.Size = new System.Drawing.Size(600, 50);
            this.textBoxAmorM.TabIndex = 2;
            // 
            // textBoxAmorA
            // 
            this.textBoxAmorA.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.textBoxAmorA.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxAmorA.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxAmorA.Location = new System.Drawing.Point(86, 6);
            this.textBoxAmorA.MaxLength = 4096;
            this.textBoxAmorA.Multiline = true;
            this.textBoxAmorA.Name = "textBoxAmorA";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxAmorA, true);
            this.textBoxAmorA.Size = new System.Drawing.Size(600, 50);
            this.textBoxAmorA.TabIndex = 1;
            // 
            // textBoxComments
            // 
            this.textBoxComments.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.textBoxComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxComments.Location = new System.Drawing.Point(86, 291);
            this.textBoxComments.MaxLength = 4096;
            this.textBoxComments.Multiline = true;
            this.textBoxComments.Name = "textBoxComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxComments, true);
            this.textBoxComments.Size = new System.Drawing.Size(600, 50);
            this.textBoxComments.TabIndex = 6;
            // 
            // textBoxRecommendations
            // 
            this.textBoxRecommendations.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.textBoxRecommendations.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxRecommendations.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxRecommendations.Location = new System.Drawing.Point(86, 232);
            this.textBoxRecommendations.MaxLength = 4096;
            this.textBoxRecommendations.Multiline = true;
            this.textBoxRecommendations.Name = "textBoxRecommendations";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxRecommendations, true);
            this.textBoxRecommendations.Size = new System.Drawing.Size(600, 50);
            this.textBoxRecommendations.TabIndex = 5;
            // 
            // labelAmorM
            // 
            this.labelAmorM.BackColor = System.Drawing.Color.Transparent;
            this.labelAmorM.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAmorM.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAmorM.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAmorM.Location = new System.Drawing.Point(2, 64);
            this.labelAmorM.Name = "labelAmorM";
            this.labelAmorM.Size = new System.Drawing.Size(88, 23);
            this.labelAmorM.TabIndex = 25;
            this.labelAmorM.Text = "M";
            // 
            // labelAmorA
            // 
            this.labelAmorA.BackColor = System.Drawing.Color.Transparent;
            this.labelAmorA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAmorA.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelAmorA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAmorA.Location = new System.Drawing.Point(2, 8);
            this.labelAmorA.Name = "labelAmorA";
            this.labelAmorA.Size = new System.Drawing.Size(88, 23);
            this.labelAmorA.TabIndex = 23;
            this.labelAmorA.Text = "A";
            // 
            // labelComments
            // 
            this.labelComments.BackColor = System.Drawing.Color.Transparent;
            this.labelComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelComments.Location = new System.Drawing.Point(2, 293);
            this.labelComments.Name = "labelComments";
            this.labelComments.Size = new System.Drawing.Size(88, 16);
            this.labelComments.TabIndex = 19;
            this.labelComments.Text = "Bemærkinger";
            // 
            // labelRecommendations
            // 
            this.labelRecommendations.BackColor = System.Drawing.Color.Transparent;
            this.labelRecommendations.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelRecommendations.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelRecommendations.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelRecommendations.Location = new System.Drawing.Point(2, 233);
            this.labelRecommendations.Name = "labelRecommendations";
            this.labelRecommendations.Size = new System.Drawing.Size(88, 52);
            this.labelRecommendations.TabIndex = 6;
            this.labelRecommendations.Text = "Bekymringer / Anbefalinger";
            // 
            // panelTitleComment
            // 
            this.panelTitleComment.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTitleComment.BackColor2 = System.Drawing.Color.White;
            this.panelTitleComment.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitleComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitleComment.Controls.Add(this.labelTitleComment);
            this.panelTitleComment.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTitleComment.Location = new System.Drawing.Point(0, 680);
            this.panelTitleComment.Name = "panelTitleComment";
            this.panelTitleComment.Padding = new System.Windows.Forms.Padding(2);
            this.panelTitleComment.Size = new System.Drawing.Size(693, 20);
            this.panelTitleComment.TabIndex = 85;
            // 
            // labelTitleComment
            // 
            this.labelTitleComment.BackColor = System.Drawing.Color.Transparent;
            this.labelTitleComment.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitleComment.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitleComment.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitleComment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitleComment.Location = new System.Drawing.Point(2, 2);
            this.labelTitleComment.Margin = new System.Windows.Forms.Padding(0);
            this.labelTitleComment.Name = "labelTitleComment";
            this.labelTitleComment.Size = new System.Drawing.Size(689, 16);
            this.labelTitleComment.TabIndex = 52;
            this.labelTitleComment.Text = "Summering profil og anbefalinger";
            this.labelTitleComment.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // nboSchemaQuestion18
            // 
            this.nboSchemaQuestion18.Answer = null;
            this.nboSchemaQuestion18.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion18.CheckBox1Title = "optimal";
            this.nboSchemaQuestion18.CheckBox2Title = "moderat";
            this.nboSchemaQuestion18.CheckBox3Title = "meget høj / lav";
            this.nboSchemaQuestion18.Comment = "";
            this.nboSchemaQuestion18.Description = "Støtte";
            this.nboSchemaQuestion18.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion18.Location = new System.Drawing.Point(0, 645);
            this.nboSchemaQuestion18.Name = "nboSchemaQuestion18";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion18, true);
            this.nboSchemaQuestion18.ShowBottomLine = true;
            this.nboSchemaQuestion18.ShowTopLine = false;
            this.nboSchemaQuestion18.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion18.TabIndex = 96;
            this.nboSchemaQuestion18.Title = "18. Aktivitet";
            // 
            // nboSchemaQuestion17
            // 
            this.nboSchemaQuestion17.Answer = null;
            this.nboSchemaQuestion17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion17.CheckBox1Title = "ingen stress";
            this.nboSchemaQuestion17.CheckBox2Title = "rimelig stress";
            this.nboSchemaQuestion17.CheckBox3Title = "megen stress";
            this.nboSchemaQuestion17.Comment = "";
            this.nboSchemaQuestion17.Description = "Begrænsning af stimulering";
            this.nboSchemaQuestion17.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion17.Location = new System.Drawing.Point(0, 610);
            this.nboSchemaQuestion17.Name = "nboSchemaQuestion17";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion17, true);
            this.nboSchemaQuestion17.ShowBottomLine = false;
            this.nboSchemaQuestion17.ShowTopLine = false;
            this.nboSchemaQuestion17.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion17.TabIndex = 95;
            this.nboSchemaQuestion17.Title = "17. Reaktion på stress";
            // 
            // nboSchemaQuestion16
            // 
            this.nboSchemaQuestion16.Answer = null;
            this.nboSchemaQuestion16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion16.CheckBox1Title = "meget organiseret";
            this.nboSchemaQuestion16.CheckBox2Title = "noget organiseret";
            this.nboSchemaQuestion16.CheckBox3Title = "ikke organiseret";
            this.nboSchemaQuestion16.Comment = "";
            this.nboSchemaQuestion16.Description = "Organisering af stadierne";
            this.nboSchemaQuestion16.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion16.Location = new System.Drawing.Point(0, 575);
            this.nboSchemaQuestion16.Name = "nboSchemaQuestion16";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion16, true);
            this.nboSchemaQuestion16.ShowBottomLine = false;
            this.nboSchemaQuestion16.ShowTopLine = true;
            this.nboSchemaQuestion16.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion16.TabIndex = 94;
            this.nboSchemaQuestion16.Title = "16. Organisering af stadierne";
            // 
            // nboSchemaQuestion15
            // 
            this.nboSchemaQuestion15.Answer = null;
            this.nboSchemaQuestion15.BackColor = System.Drawing.Color.White;
            this.nboSchemaQuestion15.CheckBox1Title = "trøstes let";
            this.nboSchemaQuestion15.CheckBox2Title = "trøstes med lidt besvær";
            this.nboSchemaQuestion15.CheckBox3Title = "trøstes med megen besvær";
            this.nboSchemaQuestion15.Comment = "";
            this.nboSchemaQuestion15.Description = "Selvberoligende";
            this.nboSchemaQuestion15.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion15.Location = new System.Drawing.Point(0, 540);
            this.nboSchemaQuestion15.Name = "nboSchemaQuestion15";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion15, true);
            this.nboSchemaQuestion15.ShowBottomLine = true;
            this.nboSchemaQuestion15.ShowTopLine = false;
            this.nboSchemaQuestion15.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion15.TabIndex = 93;
            this.nboSchemaQuestion15.Title = "15. Trøstbarhed";
            // 
            // nboSchemaQuestion14
            // 
            this.nboSchemaQuestion14.Answer = null;
            this.nboSchemaQuestion14.BackColor = System.Drawing.Color.White;
            this.nboSchemaQuestion14.CheckBox1Title = "meget lidt";
            this.nboSchemaQuestion14.CheckBox2Title = "af og til";
            this.nboSchemaQuestion14.CheckBox3Title = "meget";
            this.nboSchemaQuestion14.Comment = "";
            this.nboSchemaQuestion14.Description = "Gråd og trøstbarhed";
            this.nboSchemaQuestion14.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion14.Location = new System.Drawing.Point(0, 505);
            this.nboSchemaQuestion14.Name = "nboSchemaQuestion14";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion14, true);
            this.nboSchemaQuestion14.ShowBottomLine = false;
            this.nboSchemaQuestion14.ShowTopLine = true;
            this.nboSchemaQuestion14.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion14.TabIndex = 92;
            this.nboSchemaQuestion14.Title = "14. Gråd";
            // 
            // nboSchemaQuestion13
            // 
            this.nboSchemaQuestion13.Answer = null;
            this.nboSchemaQuestion13.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion13.CheckBox1Title = "megen reaktion";
            this.nboSchemaQuestion13.CheckBox2Title = "moderat reaktion";
            this.nboSchemaQuestion13.CheckBox3Title = "ingen reaktion";
            this.nboSchemaQuestion13.Comment = "";
            this.nboSchemaQuestion13.Description = "";
            this.nboSchemaQuestion13.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion13.Location = new System.Drawing.Point(0, 470);
            this.nboSchemaQuestion13.Name = "nboSchemaQuestion13";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion13, true);
            this.nboSchemaQuestion13.ShowBottomLine = true;
            this.nboSchemaQuestion13.ShowTopLine = false;
            this.nboSchemaQuestion13.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion13.TabIndex = 91;
            this.nboSchemaQuestion13.Title = "13. Synlig orientering (rød bold)";
            // 
            // nboSchemaQuestion12
            // 
            this.nboSchemaQuestion12.Answer = null;
            this.nboSchemaQuestion12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion12.CheckBox1Title = "megen reaktion";
            this.nboSchemaQuestion12.CheckBox2Title = "moderat reaktion";
            this.nboSchemaQuestion12.CheckBox3Title = "ingen reaktion";
            this.nboSchemaQuestion12.Comment = "";
            this.nboSchemaQuestion12.Description = "Komm. sign. / koder";
            this.nboSchemaQuestion12.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion12.Location = new System.Drawing.Point(0, 435);
            this.nboSchemaQuestion12.Name = "nboSchemaQuestion12";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion12, true);
            this.nboSchemaQuestion12.ShowBottomLine = false;
            this.nboSchemaQuestion12.ShowTopLine = false;
            this.nboSchemaQuestion12.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion12.TabIndex = 90;
            this.nboSchemaQuestion12.Title = "12. Orientering af lyd (rangle)";
            // 
            // nboSchemaQuestion11
            // 
            this.nboSchemaQuestion11.Answer = null;
            this.nboSchemaQuestion11.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion11.CheckBox1Title = "megen reaktion";
            this.nboSchemaQuestion11.CheckBox2Title = "moderat reaktion";
            this.nboSchemaQuestion11.CheckBox3Title = "ingen reaktion";
            this.nboSchemaQuestion11.Comment = "";
            this.nboSchemaQuestion11.Description = "Hørelse";
            this.nboSchemaQuestion11.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion11.Location = new System.Drawing.Point(0, 400);
            this.nboSchemaQuestion11.Name = "nboSchemaQuestion11";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion11, true);
            this.nboSchemaQuestion11.ShowBottomLine = false;
            this.nboSchemaQuestion11.ShowTopLine = false;
            this.nboSchemaQuestion11.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion11.TabIndex = 89;
            this.nboSchemaQuestion11.Title = "11. Orientering af lyd";
            // 
            // nboSchemaQuestion10
            // 
            this.nboSchemaQuestion10.Answer = null;
            this.nboSchemaQuestion10.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion10.CheckBox1Title = "megen reaktion";
            this.nboSchemaQuestion10.CheckBox2Title = "moderat reaktion";
            this.nboSchemaQuestion10.CheckBox3Title = "ingen reaktion";
            this.nboSchemaQuestion10.Comment = "";
            this.nboSchemaQuestion10.Description = "Syn";
            this.nboSchemaQuestion10.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion10.Location = new System.Drawing.Point(0, 365);
            this.nboSchemaQuestion10.Name = "nboSchemaQuestion10";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion10, true);
            this.nboSchemaQuestion10.ShowBottomLine = false;
            this.nboSchemaQuestion10.ShowTopLine = false;
            this.nboSchemaQuestion10.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion10.TabIndex = 88;
            this.nboSchemaQuestion10.Title = "10. Synlig reaktion (til ansigt)";
            // 
            // nboSchemaQuestion9
            // 
            this.nboSchemaQuestion9.Answer = null;
            this.nboSchemaQuestion9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion9.CheckBox1Title = "megen reaktion";
            this.nboSchemaQuestion9.CheckBox2Title = "moderat reaktion";
            this.nboSchemaQuestion9.CheckBox3Title = "ingen reaktion";
            this.nboSchemaQuestion9.Comment = "";
            this.nboSchemaQuestion9.Description = "Social gensidighed";
            this.nboSchemaQuestion9.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion9.Location = new System.Drawing.Point(0, 330);
            this.nboSchemaQuestion9.Name = "nboSchemaQuestion9";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion9, true);
            this.nboSchemaQuestion9.ShowBottomLine = false;
            this.nboSchemaQuestion9.ShowTopLine = true;
            this.nboSchemaQuestion9.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion9.TabIndex = 87;
            this.nboSchemaQuestion9.Title = "9. Reaktion på ansigt og stemme";
            // 
            // nboSchemaQuestion8
            // 
            this.nboSchemaQuestion8.Answer = null;
            this.nboSchemaQuestion8.BackColor = System.Drawing.Color.White;
            this.nboSchemaQuestion8.CheckBox1Title = "stærk";
            this.nboSchemaQuestion8.CheckBox2Title = "rimelig stærk";
            this.nboSchemaQuestion8.CheckBox3Title = "meget stærk / meget svag";
            this.nboSchemaQuestion8.Comment = "";
            this.nboSchemaQuestion8.Description = "";
            this.nboSchemaQuestion8.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion8.Location = new System.Drawing.Point(0, 295);
            this.nboSchemaQuestion8.Name = "nboSchemaQuestion8";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion8, true);
            this.nboSchemaQuestion8.ShowBottomLine = true;
            this.nboSchemaQuestion8.ShowTopLine = false;
            this.nboSchemaQuestion8.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion8.TabIndex = 9;
            this.nboSchemaQuestion8.Title = "8. Kravle refleks";
            // 
            // nboSchemaQuestion7
            // 
            this.nboSchemaQuestion7.Answer = null;
            this.nboSchemaQuestion7.BackColor = System.Drawing.Color.White;
            this.nboSchemaQuestion7.CheckBox1Title = "stærk";
            this.nboSchemaQuestion7.CheckBox2Title = "rimelig stærk";
            this.nboSchemaQuestion7.CheckBox3Title = "meget stærk / meget svag";
            this.nboSchemaQuestion7.Comment = "";
            this.nboSchemaQuestion7.Description = "";
            this.nboSchemaQuestion7.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion7.Location = new System.Drawing.Point(0, 260);
            this.nboSchemaQuestion7.Name = "nboSchemaQuestion7";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion7, true);
            this.nboSchemaQuestion7.ShowBottomLine = false;
            this.nboSchemaQuestion7.ShowTopLine = false;
            this.nboSchemaQuestion7.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion7.TabIndex = 8;
            this.nboSchemaQuestion7.Title = "7. Skulder og nakke tone (trække-up-til-siddende)";
            // 
            // nboSchemaQuestion6
            // 
            this.nboSchemaQuestion6.Answer = null;
            this.nboSchemaQuestion6.BackColor = System.Drawing.Color.White;
            this.nboSchemaQuestion6.CheckBox1Title = "stærk";
            this.nboSchemaQuestion6.CheckBox2Title = "rimelig stærk";
            this.nboSchemaQuestion6.CheckBox3Title = "meget stærk / meget svag";
            this.nboSchemaQuestion6.Comment = "";
            this.nboSchemaQuestion6.Description = "Soveposition og sikkerhed";
            this.nboSchemaQuestion6.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion6.Location = new System.Drawing.Point(0, 225);
            this.nboSchemaQuestion6.Name = "nboSchemaQuestion6";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion6, true);
            this.nboSchemaQuestion6.ShowBottomLine = false;
            this.nboSchemaQuestion6.ShowTopLine = false;
            this.nboSchemaQuestion6.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion6.TabIndex = 7;
            this.nboSchemaQuestion6.Title = "6. Gribe reflex – hænder ";
            // 
            // nboSchemaQuestion5
            // 
            this.nboSchemaQuestion5.Answer = null;
            this.nboSchemaQuestion5.BackColor = System.Drawing.Color.White;
            this.nboSchemaQuestion5.CheckBox1Title = "stærk";
            this.nboSchemaQuestion5.CheckBox2Title = "rimelig stærk";
            this.nboSchemaQuestion5.CheckBox3Title = "meget stærk / meget svag";
            this.nboSchemaQuestion5.Comment = "";
            this.nboSchemaQuestion5.Description = "Berøring/kontakt";
            this.nboSchemaQuestion5.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion5.Location = new System.Drawing.Point(0, 190);
            this.nboSchemaQuestion5.Name = "nboSchemaQuestion5";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion5, true);
            this.nboSchemaQuestion5.ShowBottomLine = false;
            this.nboSchemaQuestion5.ShowTopLine = false;
            this.nboSchemaQuestion5.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion5.TabIndex = 6;
            this.nboSchemaQuestion5.Title = "5. Sutte refleks";
            // 
            // nboSchemaQuestion4
            // 
            this.nboSchemaQuestion4.Answer = null;
            this.nboSchemaQuestion4.BackColor = System.Drawing.Color.White;
            this.nboSchemaQuestion4.CheckBox1Title = "stærk";
            this.nboSchemaQuestion4.CheckBox2Title = "rimelig stærk";
            this.nboSchemaQuestion4.CheckBox3Title = "meget stærk / meget svag";
            this.nboSchemaQuestion4.Comment = "";
            this.nboSchemaQuestion4.Description = "Tegn på sult";
            this.nboSchemaQuestion4.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion4.Location = new System.Drawing.Point(0, 155);
            this.nboSchemaQuestion4.Name = "nboSchemaQuestion4";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion4, true);
            this.nboSchemaQuestion4.ShowBottomLine = false;
            this.nboSchemaQuestion4.ShowTopLine = false;
            this.nboSchemaQuestion4.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion4.TabIndex = 5;
            this.nboSchemaQuestion4.Title = "4. Søge refleks";
            // 
            // nboSchemaQuestion3
            // 
            this.nboSchemaQuestion3.Answer = null;
            this.nboSchemaQuestion3.BackColor = System.Drawing.Color.White;
            this.nboSchemaQuestion3.CheckBox1Title = "stærk";
            this.nboSchemaQuestion3.CheckBox2Title = "rimelig stærk";
            this.nboSchemaQuestion3.CheckBox3Title = "meget stærk / meget lav";
            this.nboSchemaQuestion3.Comment = "";
            this.nboSchemaQuestion3.Description = "Muskeltonus";
            this.nboSchemaQuestion3.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion3.Location = new System.Drawing.Point(0, 120);
            this.nboSchemaQuestion3.Name = "nboSchemaQuestion3";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion3, true);
            this.nboSchemaQuestion3.ShowBottomLine = false;
            this.nboSchemaQuestion3.ShowTopLine = true;
            this.nboSchemaQuestion3.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion3.TabIndex = 4;
            this.nboSchemaQuestion3.Title = "3. Muskeltonus: ben og arme";
            // 
            // nboSchemaQuestion2
            // 
            this.nboSchemaQuestion2.Answer = null;
            this.nboSchemaQuestion2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion2.CheckBox1Title = "med lethed";
            this.nboSchemaQuestion2.CheckBox2Title = "med lidt vanskelighed";
            this.nboSchemaQuestion2.CheckBox3Title = "med megen vanskelighed";
            this.nboSchemaQuestion2.Comment = "";
            this.nboSchemaQuestion2.Description = "Søvnbeskyttelse";
            this.nboSchemaQuestion2.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion2.Location = new System.Drawing.Point(0, 85);
            this.nboSchemaQuestion2.Name = "nboSchemaQuestion2";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion2, true);
            this.nboSchemaQuestion2.ShowBottomLine = true;
            this.nboSchemaQuestion2.ShowTopLine = false;
            this.nboSchemaQuestion2.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion2.TabIndex = 2;
            this.nboSchemaQuestion2.Title = "2. Habituering på lyd (rangle)";
            // 
            // nboSchemaQuestion1
            // 
            this.nboSchemaQuestion1.Answer = null;
            this.nboSchemaQuestion1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.nboSchemaQuestion1.CheckBox1Title = "med lethed";
            this.nboSchemaQuestion1.CheckBox2Title = "med lidt vanskelighed";
            this.nboSchemaQuestion1.CheckBox3Title = "med megen vanskelighed";
            this.nboSchemaQuestion1.Comment = "";
            this.nboSchemaQuestion1.Description = "Sovemønstre";
            this.nboSchemaQuestion1.Dock = System.Windows.Forms.DockStyle.Top;
            this.nboSchemaQuestion1.Location = new System.Drawing.Point(0, 50);
            this.nboSchemaQuestion1.Name = "nboSchemaQuestion1";
            this.guiWatcher1.SetNotifyOnChange(this.nboSchemaQuestion1, true);
            this.nboSchemaQuestion1.ShowBottomLine = false;
            this.nboSchemaQuestion1.ShowTopLine = true;
            this.nboSchemaQuestion1.Size = new System.Drawing.Size(693, 35);
            this.nboSchemaQuestion1.TabIndex = 1;
            this.nboSchemaQuestion1.Title = "1. Habituering på lys (lygte)";
            // 
            // panelHeadLines
            // 
            this.panelHeadLines.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelHeadLines.BackColor2 = System.Drawing.Color.White;
            this.panelHeadLines.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelHeadLines.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelHeadLines.Controls.Add(this.panelTitel3);
            this.panelHeadLines.Controls.Add(this.panelTitel2);
            this.panelHeadLines.Controls.Add(this.panelTitel1);
            this.panelHeadLines.Controls.Add(this.labelPoints1);
            this.panelHeadLines.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelHeadLines.Location = new System.Drawing.Point(0, 30);
            this.panelHeadLines.Name = "panelHeadLines";
            this.panelHeadLines.Size = new System.Drawing.Size(693, 20);
            this.panelHeadLines.TabIndex = 4;
            // 
            // panelTitel3
            // 
            this.panelTitel3.BackColor = System.Drawing.Color.Transparent;
            this.panelTitel3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitel3.Controls.Add(this.labelTitel3);
            this.panelTitel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelTitel3.Location = new System.Drawing.Point(550, 0);
            this.panelTitel3.Name = "panelTitel3";
            this.panelTitel3.Size = new System.Drawing.Size(143, 20);
            this.panelTitel3.TabIndex = 62;
            // 
            // labelTitel3
            // 
            this.labelTitel3.BackColor = System.Drawing.Color.Transparent;
            this.labelTitel3.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitel3.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitel3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitel3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitel3.Location = new System.Drawing.Point(0, 0);
            this.labelTitel3.Name = "labelTitel3";
            this.labelTitel3.Padding = new System.Windows.Forms.Padding(2, 2, 2, 2);
            this.labelTitel3.Size = new System.Drawing.Size(143, 20);
            this.labelTitel3.TabIndex = 59;
            this.labelTitel3.Text = "Forhåndsvejledning";
            this.labelTitel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panelTitel2
            // 
            this.panelTitel2.BackColor = System.Drawing.Color.Transparent;
            this.panelTitel2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitel2.Controls.Add(this.labelTitel2);
            this.panelTitel2.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelTitel2.Location = new System.Drawing.Point(150, 0);
            this.panelTitel2.Name = "panelTitel2";
            this.panelTitel2.Size = new System.Drawing.Size(400, 20);
            this.panelTitel2.TabIndex = 61;
            // 
            // labelTitel2
            // 
            this.labelTitel2.BackColor = System.Drawing.Color.Transparent;
            this.labelTitel2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitel2.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitel2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitel2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitel2.Location = new System.Drawing.Point(0, 0);
            this.labelTitel2.Name = "labelTitel2";
            this.labelTitel2.Padding = new System.Windows.Forms.Padding(2, 2, 2, 2);
            this.labelTitel2.Size = new System.Drawing.Size(400, 20);
            this.labelTitel2.TabIndex = 59;
            this.labelTitel2.Text = "Observations record";
            this.labelTitel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panelTitel1
            // 
            this.panelTitel1.BackColor = System.Drawing.Color.Transparent;
            this.panelTitel1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTitel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTitel1.Controls.Add(this.labelTitel1);
            this.panelTitel1.Dock = System.Windows.Forms.DockStyle.Left;
            this.panelTitel1.Location = new System.Drawing.Point(0, 0);
            this.panelTitel1.Name = "panelTitel1";
            this.panelTitel1.Size = new System.Drawing.Size(150, 20);
            this.panelTitel1.TabIndex = 60;
            // 
            // labelTitel1
            // 
            this.labelTitel1.BackColor = System.Drawing.Color.Transparent;
            this.labelTitel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.labelTitel1.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitel1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTitel1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitel1.Location = new System.Drawing.Point(0, 0);
            this.labelTitel1.Name = "labelTitel1";
            this.labelTitel1.Padding = new System.Windows.Forms.Padding(2, 2, 2, 2);
            this.labelTitel1.Size = new System.Drawing.Size(150, 20);
            this.labelTitel1.TabIndex = 59;
            this.labelTitel1.Text = "Adfærd";
            this.labelTitel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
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
            this.panelSubInfo.Controls.Add(this.panelSubInfoApgar);
            this.panelSubInfo.Controls.Add(this.panelSubInfoParity);
            this.panelSubInfo.Controls.Add(this.panelSubInfoGA);
            this.panelSubInfo.Controls.Add(this.labelBirthday);
            this.panelSubInfo.Controls.Add(this.panelSubInfoBirthday);
            this.panelSubInfo.Controls.Add(this.label4);
            this.panelSubInfo.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelSubInfo.Location = new System.Drawing.Point(0, 0);
            this.panelSubInfo.Name = "panelSubInfo";
            this.panelSubInfo.Size = new System.Drawing.Size(693, 30);
            this.panelSubInfo.TabIndex = 56;
            // 
            // panelSubInfoApgar
            // 
            this.panelSubInfoApgar.BackColor = System.Drawing.Color.Transparent;
            this.panelSubInfoApgar.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelSubInfoApgar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelSubInfoApgar.Controls.Add(this.textBoxApgar);
            this.panelSubInfoApgar.Controls.Add(this.labelApgar);
            this.panelSubInfoApgar.Location = new System.Drawing.Point(400, 0);
            this.panelSubInfoApgar.Name = "panelSubInfoApgar";
            this.panelSubInfoApgar.Size = new System.Drawing.Size(150, 30);
            this.panelSubInfoApgar.TabIndex = 60;
            // 
            // textBoxApgar
            // 
            this.textBoxApgar.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxApgar.ForeColor = System.Drawing.SystemColors.WindowText;
            this.guiValidator1.SetIsNumber(this.textBoxApgar, true);
            this.textBoxApgar.Location = new System.Drawing.Point(45, 6);
            this.textBoxApgar.Name = "textBoxApgar";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxApgar, true);
            this.textBoxApgar.Size = new System.Drawing.Size(24, 19);
            this.textBoxApgar.TabIndex = 70;
            // 
            // labelApgar
            // 
            this.labelApgar.BackColor = System.Drawing.Color.Transparent;
            this.labelApgar.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelApgar.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelApgar.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelApgar.Location = new System.Drawing.Point(2, 8);
            this.labelApgar.Name = "labelApgar";
            this.labelApgar.Size = new System.Drawing.Size(45, 16);
            this.labelApgar.TabIndex = 59;
            this.labelApgar.Text = "Apgar";
            // 
            // panelSubInfoParity
            // 
            this.panelSubInfoParity.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelSubInfoParity.BackColor = System.Drawing.Color.Transparent;
            this.panelSubInfoParity.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelSubInfoParity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelSubInfoParity.Controls.Add(this.textBoxParity);
            this.panelSubInfoParity.Controls.Add(this.labelParity);
            this.panelSubInfoParity.Location = new System.Drawing.Point(550, 0);
            this.panelSubInfoParity.Name = "panelSubInfoParity";
            this.panelSubInfoParity.Size = new System.Drawing.Size(142, 30);
            this.panelSubInfoParity.TabIndex = 70;
            // 
            // textBoxParity
            // 
            this.textBoxParity.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxParity.ForeColor = System.Drawing.SystemColors.WindowText;
            this.guiValidator1.SetIsNumber(this.textBoxParity, true);
            this.textBoxParity.Location = new System.Drawing.Point(45, 6);
            this.textBoxParity.Name = "textBoxParity";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxParity, true);
            this.textBoxParity.Size = new System.Drawing.Size(24, 19);
            this.textBoxParity.TabIndex = 80;
            // 
            // labelParity
            // 
            this.labelParity.BackColor = System.Drawing.Color.Transparent;
            this.labelParity.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelParity.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelParity.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelParity.Location = new System.Drawing.Point(2, 8);
            this.labelParity.Name = "labelParity";
            this.labelParity.Size = new System.Drawing.Size(45, 16);
            this.labelParity.TabIndex = 59;
            this.labelParity.Text = "Paritet";
            // 
            // panelSubInfoGA
            // 
            this.panelSubInfoGA.BackColor = System.Drawing.Color.Transparent;
            this.panelSubInfoGA.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelSubInfoGA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelSubInfoGA.Controls.Add(this.label1);
            this.panelSubInfoGA.Controls.Add(this.textBoxGestationAgeDays);
            this.panelSubInfoGA.Controls.Add(this.textBoxGestationAge);
            this.panelSubInfoGA.Controls.Add(this.labelGA);
            this.panelSubInfoGA.Controls.Add(this.labelGADays);
            this.panelSubInfoGA.Location = new System.Drawing.Point(250, 0);
            this.panelSubInfoGA.Name = "panelSubInfoGA";
            this.panelSubInfoGA.Size = new System.Drawing.Size(150, 30);
            this.panelSubInfoGA.TabIndex = 50;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(59, 8);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(30, 16);
            this.label1.TabIndex = 62;
            this.label1.Text = "uger";
            // 
            // textBoxGestationAgeDays
            // 
            this.textBoxGestationAgeDays.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxGestationAgeDays.ForeColor = System.Drawing.SystemColors.WindowText;
            this.guiValidator1.SetIsNumber(this.textBoxGestationAgeDays, true);
            this.textBoxGestationAgeDays.Location = new System.Drawing.Point(89, 5);
            this.textBoxGestationAgeDays.Name = "textBoxGestationAgeDays";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxGestationAgeDays, true);
            this.textBoxGestationAgeDays.Size = new System.Drawing.Size(24, 19);
            this.textBoxGestationAgeDays.TabIndex = 61;
            // 
            // textBoxGestationAge
            // 
            this.textBoxGestationAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxGestationAge.ForeColor = System.Drawing.SystemColors.WindowText;
            this.guiValidator1.SetIsNumber(this.textBoxGestationAge, true);
            this.textBoxGestationAge.Location = new System.Drawing.Point(34, 5);
            this.textBoxGestationAge.Name = "textBoxGestationAge";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxGestationAge, true);
            this.textBoxGestationAge.Size = new System.Drawing.Size(24, 19);
            this.textBoxGestationAge.TabIndex = 60;
            // 
            // labelGA
            // 
            this.labelGA.BackColor = System.Drawing.Color.Transparent;
            this.labelGA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelGA.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelGA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelGA.Location = new System.Drawing.Point(2, 8);
            this.labelGA.Name = "labelGA";
            this.labelGA.Size = new System.Drawing.Size(26, 16);
            this.labelGA.TabIndex = 59;
            this.labelGA.Text = "GA";
            // 
            // labelGADays
            // 
            this.labelGADays.BackColor = System.Drawing.Color.Transparent;
            this.labelGADays.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelGADays.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelGADays.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelGADays.Location = new System.Drawing.Point(116, 8);
            this.labelGADays.Name = "labelGADays";
            this.labelGADays.Size = new System.Drawing.Size(33, 16);
            this.labelGADays.TabIndex = 63;
            this.labelGADays.Text = "dage";
            // 
            // labelBirthday
            // 
            this.labelBirthday.BackColor = System.Drawing.Color.Transparent;
            this.labelBirthday.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelBirthday.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelBirthday.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelBirthday.Location = new System.Drawing.Point(2, 8);
            this.labelBirthday.Name = "labelBirthday";
            this.labelBirthday.Size = new System.Drawing.Size(242, 16);
            this.labelBirthday.TabIndex = 54;
            this.labelBirthday.Text = "Fødselsdag (md, år) XX, XX";
            // 
            // panelSubInfoBirthday
            // 
            this.panelSubInfoBirthday.BackColor = System.Drawing.Color.Transparent;
            this.panelSubInfoBirthday.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelSubInfoBirthday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelSubInfoBirthday.Location = new System.Drawing.Point(0, 0);
            this.panelSubInfoBirthday.Name = "panelSubInfoBirthday";
            this.panelSubInfoBirthday.Size = new System.Drawing.Size(250, 30);
            this.panelSubInfoBirthday.TabIndex = 40;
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
            this.panelTop.Controls.Add(this.checkBoxOthersPresent);
            this.panelTop.Controls.Add(this.checkBoxFatherPresent);
            this.panelTop.Controls.Add(this.checkBoxMotherPresent);
            this.panelTop.Controls.Add(this.label3);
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
            // checkBoxOthersPresent
            // 
            this.checkBoxOthersPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxOthersPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxOthersPresent.Location = new System.Drawing.Point(480, 24);
            this.checkBoxOthersPresent.Name = "checkBoxOthersPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxOthersPresent, true);
            this.checkBoxOthersPresent.Size = new System.Drawing.Size(56, 16);
            this.checkBoxOthersPresent.TabIndex = 58;
            this.checkBoxOthersPresent.Text = "Andre";
            this.checkBoxOthersPresent.UseVisualStyleBackColor = false;
            this.checkBoxOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxFatherPresent
            // 
            this.checkBoxFatherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFatherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxFatherPresent.Location = new System.Drawing.Point(392, 24);
            this.checkBoxFatherPresent.Name = "checkBoxFatherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxFatherPresent, true);
            this.checkBoxFatherPresent.Size = new System.Drawing.Size(97, 16);
            this.checkBoxFatherPresent.TabIndex = 57;
            this.checkBoxFatherPresent.Text = "Far/partner";
            this.checkBoxFatherPresent.UseVisualStyleBackColor = false;
            this.checkBoxFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMotherPresent
            // 
            this.checkBoxMotherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMotherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMotherPresent.Location = new System.Drawing.Point(344, 24);
            this.checkBoxMotherPresent.Name = "checkBoxMotherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherPresent, true);
            this.checkBoxMotherPresent.Size = new System.Drawing.Size(48, 16);
            this.checkBoxMotherPresent.TabIndex = 56;
            this.checkBoxMotherPresent.Text = "Mor";
            this.checkBoxMotherPresent.UseVisualStyleBackColor = false;
            this.checkBoxMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(272, 24);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(64, 16);
            this.label3.TabIndex = 55;
            this.label3.Text = "Til stede";
            // 
            // labelValidationHeader
            // 
            this.labelValidationHeader.BackColor = System.Drawing.Color.Transparent;
            this.labelValidationHeader.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelValidationHeader.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelValidationHeader.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidationHeader.Location = new System.Drawing.Point(239, 24);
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
            this.labelWarning.Text = "Alder ikke over 6 mdr på besøgsdato!";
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
            this.simpleDateTimePickerVisitationonDate.Location = new System.Drawing.Point(88, 24);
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
            this.labelVisitCreator.Location = new System.Drawing.Point(424, 8);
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
            this.labelCreateDate.Location = new System.Drawing.Point(272, 8);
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
            this.labelVisitCreatorValue.Location = new System.Drawing.Point(456, 8);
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
            this.labelVisitationDate.Location = new System.Drawing.Point(8, 24);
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
            this.labelVisitCreateDateValue.Location = new System.Drawing.Point(344, 8);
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
            this.labelSchemaTitle.Text = "NBO - Observation af spædbarnets adfærd";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // NBOSchemaControl
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "NBOSchemaControl";
            this.Size = new System.Drawing.Size(710, 620);
            this.panelMid.ResumeLayout(false);
            this.panelDetail.ResumeLayout(false);
            this.panelComment.ResumeLayout(false);
            this.panelComment.PerformLayout();
            this.panelTitleComment.ResumeLayout(false);
            this.panelHeadLines.ResumeLayout(false);
            this.panelTitel3.ResumeLayout(false);
            this.panelTitel2.ResumeLayout(false);
            this.panelTitel1.ResumeLayout(false);
            this.panelSubInfo.ResumeLayout(false);
            this.panelSubInfoApgar.ResumeLayout(false);
            this.panelSubInfoApgar.PerformLayout();
            this.panelSubInfoParity.ResumeLayout(false);
            this.panelSubInfoParity.PerformLayout();
            this.panelSubInfoGA.ResumeLayout(false);
            this.panelSubInfoGA.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.panelBottom.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
