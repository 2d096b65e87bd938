/*
 * Collects a sight and hearing schema from check boxes, text boxes and two holders of repeated
 * entry rows, then checks it and copies it into a PreSchoolSightHearingDataObject. The host
 * subscribes to Save, Cancel and ContentChanged, which this control raises from its buttons and
 * its GUI watcher. The host then calls ConfigureSchemaSaveOption to turn the save and cancel
 * buttons on or off. IsValid, IsReferred and fillDataObj each read the same controls on their own
 * and share no state, so a caller that wants only valid data must call IsValid before fillDataObj.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Child.DL;
using System.Text.RegularExpressions;
using PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema;

namespace PrireRel.ObdeRa.Child.UI.SightHearing
{
    public partial class PreSchoolSightHearingControl : UserControl
    {
        internal PrireRel.ObdeRa.Child.DL.ChildObject _objChild;

        private ctrlPreSchoolHearingEntry ActiveHearingEntryControl;
        private ctrlPreSchoolSightEntry ActiveSightEntryControl;

        private System.ComponentModel.IContainer components;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthCreateDateToDay;
        internal PrireRel.ObdeRa.Controls.Label LabelHealthCreateByHealthVisitor;
        /// <summary>
        /// The ContentChanged handler below passes this watcher's change notification on to the
        /// host, which then decides through ConfigureSchemaSaveOption whether saving is offered.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxPregnancyIA;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox1;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox2;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox3;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox4;
        private PrireRel.ObdeRa.Controls.CheckBox checkBox5;
        private PrireRel.ObdeRa.Controls.TextBox textBox1;
        private PrireRel.ObdeRa.Controls.GroupBox groupBox3;
        private PrireRel.ObdeRa.Controls.Label label5;
        private PrireRel.ObdeRa.Controls.Label label6;
        private PrireRel.ObdeRa.Controls.Label label1;
        private PrireRel.ObdeRa.Controls.Label label2;
        private PrireRel.ObdeRa.Controls.Label label3;
        private PrireRel.ObdeRa.Controls.Panel panelL1;
        private PrireRel.ObdeRa.Controls.Panel panelL2;
        private PrireRel.ObdeRa.Controls.Panel panel4;
        private PrireRel.ObdeRa.Controls.Panel panel5;
        private PrireRel.ObdeRa.Controls.Panel panel6;
        private PrireRel.ObdeRa.Controls.Panel panel7;
        private PrireRel.ObdeRa.Controls.Panel panel8;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.Panel panel27;
        private PrireRel.ObdeRa.Controls.Panel panel28;
        private PrireRel.ObdeRa.Controls.Panel panel29;
        private PrireRel.ObdeRa.Controls.Panel panel30;
        private PrireRel.ObdeRa.Controls.Panel panel31;
        private PrireRel.ObdeRa.Controls.Panel panel32;
        private PrireRel.ObdeRa.Controls.Panel panel33;
        private PrireRel.ObdeRa.Controls.Panel panel34;
        private PrireRel.ObdeRa.Controls.Panel panel35;
        private PrireRel.ObdeRa.Controls.Panel panel36;
        private PrireRel.ObdeRa.Controls.Panel panel37;
        private PrireRel.ObdeRa.Controls.Panel panel38;
        private PrireRel.ObdeRa.Controls.Panel panel53;
        private PrireRel.ObdeRa.Controls.Label label29;
        private PrireRel.ObdeRa.Controls.Panel panel55;
        private PrireRel.ObdeRa.Controls.Label label30;
        private PrireRel.ObdeRa.Controls.Panel panel56;
        private PrireRel.ObdeRa.Controls.Panel panelR3;
        private PrireRel.ObdeRa.Controls.Label label31;
        private PrireRel.ObdeRa.Controls.Panel panelR1;
        private PrireRel.ObdeRa.Controls.Label label32;
        private PrireRel.ObdeRa.Controls.Panel panel59;
        private PrireRel.ObdeRa.Controls.Label label33;
        private PrireRel.ObdeRa.Controls.Panel panelR2;
        private PrireRel.ObdeRa.Controls.Label label34;
        private PrireRel.ObdeRa.Controls.Panel panel61;
        private PrireRel.ObdeRa.Controls.Label label35;
        private PrireRel.ObdeRa.Controls.Panel panel62;
        private PrireRel.ObdeRa.Controls.Label label36;
        private PrireRel.ObdeRa.Controls.Panel panel63;
        private PrireRel.ObdeRa.Controls.Label label37;
        private PrireRel.ObdeRa.Controls.Panel panel64;
        private PrireRel.ObdeRa.Controls.Label label38;
        private PrireRel.ObdeRa.Controls.Panel panel65;
        private PrireRel.ObdeRa.Controls.Label label39;
        private PrireRel.ObdeRa.Controls.Panel panel66;
        private PrireRel.ObdeRa.Controls.Label label40;
        /// <summary>
        /// The loops below cast every item in RepeatedControls to ctrlPreSchoolSightEntry, so this
        /// holder must contain only that type or the cast throws; the hearing holder on the next
        /// line must contain only ctrlPreSchoolHearingEntry.
        /// </summary>
        internal ControlHolder controlHolderSightEntries;
        internal ControlHolder controlHolderHearingEntries;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxSightAnamnesis;
        private PrireRel.ObdeRa.Controls.Label labelSightProblems;
        private PrireRel.ObdeRa.Controls.Label labelParentsAndSiblings;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxUsesGlasses;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSquintingWhenTired;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSquintingConstantly;
        private PrireRel.ObdeRa.Controls.Label labelChild;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxHearingAnamnesis;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxColourVision;
        private PrireRel.ObdeRa.Controls.Label labelCVExaminationResult;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerCV1Date;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCV1ExaminationResultNormal;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCV1ExaminationResultUncertain;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxCV1ClassName;
        private PrireRel.ObdeRa.Controls.Label labelCVClassName;
        private PrireRel.ObdeRa.Controls.Label labelCVSightEntryDate;
        private PrireRel.ObdeRa.Controls.Label labelCV2SightEntryDate;
        private PrireRel.ObdeRa.Controls.Label labelCV2ExaminationResult;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCV2ExaminationResultNormal;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCV2ExaminationResultUncertain;
        private PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerCV2Date;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxCV2ClassName;
        private PrireRel.ObdeRa.Controls.Label labelCV2ClassName;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxSightEntries;
        private PrireRel.ObdeRa.Controls.Label labelSightReferral;
        private PrireRel.ObdeRa.Controls.Label labelLeftEyeWithCorrection;
        private PrireRel.ObdeRa.Controls.Label labelRightEyeWithCorrection;
        private PrireRel.ObdeRa.Controls.Label labelLeftEyeWithoutCorrection;
        private PrireRel.ObdeRa.Controls.Label labelRightEyeWithoutCorrection;
        private PrireRel.ObdeRa.Controls.Label labelClassName;
        private PrireRel.ObdeRa.Controls.Button buttonCreateSightEntry;
        private PrireRel.ObdeRa.Controls.Button buttonDeleteSightEntry;
        private PrireRel.ObdeRa.Controls.Label labelSightComments;
        private PrireRel.ObdeRa.Controls.Label labelBinocularSight;
        private PrireRel.ObdeRa.Controls.Label labelSightEntryDate;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSightProblemsComments;
        private PrireRel.ObdeRa.Controls.Label labelSightProblemsComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSightProblemsSiblings;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSightProblemsFather;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSightProblemsMother;
        private PrireRel.ObdeRa.Controls.Label labelChildComments;
        internal PrireRel.ObdeRa.Controls.Label labelLastChangedByValue;
        internal PrireRel.ObdeRa.Controls.Label labelLastChangedDateValue;
        private PrireRel.ObdeRa.Controls.Button buttonCancelSchemaEditing;
        internal PrireRel.ObdeRa.Controls.Button buttonAudioConsole;
        private PrireRel.ObdeRa.Controls.Button buttonCreateHearingEntry;
        private PrireRel.ObdeRa.Controls.Button buttonDeleteHearingEntry;
        private PrireRel.ObdeRa.Controls.Button buttonSaveSchema;
        private PrireRel.ObdeRa.Controls.GroupBoxPanel groupBoxPanelDetail;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHearingProblemsComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxHearingProblemsSiblings;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxHearingProblemsFather;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxHearingProblemsMother;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxHearingAid;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxEarDrain;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxMiddleEarInflamation;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHearingAnamnesisComments;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSightAnamnesisComments;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxHearingOther;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSightOther;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHearingComments;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSightComments;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxSightComments;
        private PrireRel.ObdeRa.Controls.GroupBox groupBoxHearingComments;
        internal PrireRel.ObdeRa.Controls.Label labelChangedByValue;
        internal PrireRel.ObdeRa.Controls.Label labelChangedBy;
        internal PrireRel.ObdeRa.Controls.Label labelChangeDateValue;
        internal PrireRel.ObdeRa.Controls.Label labelChangeDate;
        internal PrireRel.ObdeRa.Controls.Label labelCreateDateValue;
        internal PrireRel.ObdeRa.Controls.Label labelCreateDate;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedByValue;
        internal PrireRel.ObdeRa.Controls.Label labelCreatedBy;
        private PrireRel.ObdeRa.Controls.Panel panelR4;
        private PrireRel.ObdeRa.Controls.Label label8;
        private PrireRel.ObdeRa.Controls.Panel panel1;

        /// <summary>
        /// Save, Cancel and ContentChanged are raised by the handlers below, which pass the
        /// original sender and event args on unchanged.
        /// </summary>
        internal event EventHandler Save;
        internal event EventHandler Cancel;
        internal event EventHandler ContentChanged;
        internal event EventHandler CreateAudioConsoleMeasurement;
        internal event EventHandler<DisplayAudioConsoleMeasurementEventArgs> ShowAudioConsoleMeasurements;

        public PreSchoolSightHearingControl()
        {
            InitializeComponent();
        }

        private void buttonSaveSchema_Click(object sender, EventArgs e)
        {
            // No validation happens here; the host receives the click and decides whether to call
            // IsValid and fillDataObj.
            this.Save(sender, e);
        }

        private void buttonCancelSchemaEditing_Click(object sender, EventArgs e)
        {
            this.Cancel(sender, e);
        }

        private void guiWatcher1_ContentChanged(object sender, EventArgs e)
        {
            this.ContentChanged(sender, e);
        }

        /// <summary>
        /// Turns both the save and cancel buttons on when hasContentChanged is true and off when it
        /// is false. When obj is null, neither button is touched and both keep whatever Enabled
        /// state they had.
        /// </summary>
        internal void ConfigureSchemaSaveOption(PrireRel.ObdeRa.Child.BM.PreSchoolSightHearingSchema.PreSchoolSightHearingDataObject obj, bool hasContentChanged)
        {
            if (obj != null)
            {
                if (hasContentChanged)
                {
                    this.buttonSaveSchema.Enabled = true;
                    this.buttonCancelSchemaEditing.Enabled = true;
                }
                else
                {
                    this.buttonSaveSchema.Enabled = false;
                    this.buttonCancelSchemaEditing.Enabled = false;
                } 
            }
        }

        /// <summary>
        /// Returns true as soon as any sight entry, checked first, or any hearing entry has its
        /// referral box ticked and an entry date that falls on the current local day. With no
        /// entries in either holder it returns false.
        /// </summary>
        internal bool IsReferred()
        {
            foreach (ctrlPreSchoolSightEntry se in this.controlHolderSightEntries.RepeatedControls)
            {
                // For example, a row dated yesterday with the referral box ticked does not count,
                // and neither does a row dated today with the box clear; both conditions must hold
                // on the same row.
                if (se.checkBoxSightReferral.Checked && isToday(se.simpleDateTimePickerSightEntryDate.Value))
                {
                    return true;
                }
            }

            foreach (ctrlPreSchoolHearingEntry he in this.controlHolderHearingEntries.RepeatedControls)
            {
                if (he.checkBoxHearingReferral.Checked && isToday(he.simpleDateTimePickerHearingEntryDate.Value))
                {
                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Compares only the date parts against the local clock, so any time of day on the current
        /// date matches, while 00:00 tomorrow does not.
        /// </summary>
        private bool isToday(DateTime dt)
        {
            return (dt.Date == DateTime.Now.Date);
        }

        /// <summary>
        /// Stops at the first failure and returns false without saying which rule failed. It checks
        /// every sight entry through the sight-entry overload, then every hearing entry, and then
        /// four rules that require comment text. It returns true only when all of these pass.
        /// </summary>
        internal bool IsValid()
        {
            foreach (ctrlPreSchoolSightEntry se in this.controlHolderSightEntries.RepeatedControls)
            {
                if (!this.IsValid(se))
                {
                    return false;
                }
            }

            foreach (ctrlPreSchoolHearingEntry he in this.controlHolderHearingEntries.RepeatedControls)
            {
                if (!this.IsValid(he))
                {
                    return false;
                }
            }

            // Ticking "other" in the sight anamnesis makes its comment box mandatory. Only length
            // is checked, so a single space counts as text.
            if (checkBoxSightOther.Checked)
            {
                if (this.textBoxSightAnamnesisComments.Text == null || this.textBoxSightAnamnesisComments.Text.Length == 0)
                {
                    return false;
                }
            }
            // Ticking any one of mother, father or siblings is enough to require the family
            // comment text. The hearing rules below follow the same pattern.
            if (this.checkBoxSightProblemsMother.Checked || this.checkBoxSightProblemsFather.Checked || this.checkBoxSightProblemsSiblings.Checked)
            {
                if (this.textBoxSightProblemsComments.Text == null || this.textBoxSightProblemsComments.Text.Length == 0)
                {
                    return false;
                }
            }
            if (checkBoxHearingOther.Checked)
            {
                if (this.textBoxHearingAnamnesisComments.Text == null || this.textBoxHearingAnamnesisComments.Text.Length == 0)
                {
                    return false;
                }
            }
            if (this.checkBoxHearingProblemsMother.Checked || this.checkBoxHearingProblemsFather.Checked || this.checkBoxHearingProblemsSiblings.Checked)
            {
                if (this.textBoxHearingProblemsComments.Text == null || this.textBoxHearingProblemsComments.Text.Length == 0)
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// A hearing row is valid only if exactly one ear is ticked, its date picker reports a
        /// valid date, and all seven tone boxes pass ValidateTone.
        /// </summary>
        private bool IsValid(ctrlPreSchoolHearingEntry he)
        {
            bool isBothEarChecked = (he.checkBoxLeftEar.Checked && he.checkBoxRightEar.Checked);

            // Both ears ticked and no ear ticked are both rejected, so each row describes exactly
            // one ear; a second row is needed for the other ear.
            if (!(he.checkBoxLeftEar.Checked || he.checkBoxRightEar.Checked) || isBothEarChecked)
            {
                return false;
            }

            if (!he.simpleDateTimePickerHearingEntryDate.IsValid)
            {
                return false;
            }

            bool isValid = true;

            // The seven boxes are checked in this order, and the first one that fails ends the
            // method with false.
            PrireRel.ObdeRa.Controls.TextBox[] textBoxArray = new PrireRel.ObdeRa.Controls.TextBox[]{
                he.textBox250,he.textBox500,he.textBox1000,he.textBox2000,he.textBox4000,he.textBox6000,he.textBox8000};

            foreach (PrireRel.ObdeRa.Controls.TextBox tb in textBoxArray)
            {
                if (!ValidateTone(tb.Text))
                {
                    return false;
                }
            }

            return isValid;
        }

        /// <summary>
        /// Accepts an empty string, or a whole number from -10 to 120 that may be wrapped in one
        /// pair of parentheses. For example, "", "45", "(45)", "-10", "120" and "()" pass, while
        /// "(45", "((4))", "-", "-11", "121" and "1234" fail. The value must not be null, because
        /// Contains is called on it straight away.
        /// </summary>
        internal static bool ValidateTone(string value)
        {
            // The regular expression below treats each parenthesis as optional on its own, so it
            // would accept "(45" or "45)". This block adds the rule that either both appear or
            // neither does.
            if (value.Contains("(") || value.Contains(")"))
            {
                // only when both part are there, valid
                // when both parts has only one occurance
                if (!(value.Contains("(") && value.Contains(")")))
                {
                    return false;
                }
                // Rejects repeated brackets, such as "((4)", which has both kinds of bracket but
                // two opening ones.
                if (value.IndexOf("(") != value.LastIndexOf("(") || value.IndexOf(")") != value.LastIndexOf(")"))
                {
                    return false;
                }
            }

            // The pattern allows an empty string, or an optional "(", an optional minus sign, zero
            // to three digits and an optional ")". Lone parentheses are already ruled out above,
            // and a string with no digits such as "-" passes here but fails TryParse below.
            if (!Regex.IsMatch(value, @"^$|^\(?-?\d{0,3}\)?$"))
            {
                return false;
            }

            // Removing the brackets leaves only the sign and digits, so "(45)" becomes "45" and
            // "()" becomes "", which is accepted as an empty value.
            string strippedValue = value.Replace("(", "").Replace(")", "").Trim();

            // An empty remainder needs no range check. Otherwise the number must parse and fall
            // inside the range: "130" parses to 130, which is more than 120, so the method returns
            // false.
            if (!strippedValue.Equals(""))
            {
                int intValue;
                if (!Int32.TryParse(strippedValue, out intValue))
                {
                    return false;
                }
                if (intValue < -10)
                {
                    return false;
                }
                if (intValue > 120)
                {
                    return false;
                }
            }
            
            return true;
        }

        /// <summary>
        /// Writes the screen's values into the caller's object and returns that same object. It
        /// does not validate anything. An Indeterminate check box leaves the matching property as
        /// it was, while text properties are always overwritten with the box's current text.
        /// </summary>
        internal PreSchoolSightHearingDataObject fillDataObj(PreSchoolSightHearingDataObject obj)
        {
            // Skipping Indeterminate keeps the value the object already held. For example, if
            // SquintingConstantly was true and the box shows the third state, it stays true.
            if (this.checkBoxSquintingConstantly.CheckState != CheckState.Indeterminate)
            {
                obj.SquintingConstantly = this.checkBoxSquintingConstantly.Checked;
            }
            if (this.checkBoxSquintingWhenTired.CheckState != CheckState.Indeterminate)
            {
                obj.SquintingWhenTired = this.checkBoxSquintingWhenTired.Checked;
            }
            if (this.checkBoxUsesGlasses.CheckState != CheckState.Indeterminate)
            {
                obj.UsesGlasses = this.checkBoxUsesGlasses.Checked;
            }
            if (this.checkBoxSightOther.CheckState != CheckState.Indeterminate)
            {
                obj.SightOther = this.checkBoxSightOther.Checked;
            }
            // Comment text is copied exactly as typed, including empty text, whatever the state of
            // the related check boxes.
            obj.SightAnamnesisComments = this.textBoxSightAnamnesisComments.Text;
            if (this.checkBoxSightProblemsMother.CheckState != CheckState.Indeterminate)
            {
                obj.SightProblemsMother = this.checkBoxSightProblemsMother.Checked;
            }
            if (this.checkBoxSightProblemsFather.CheckState != CheckState.Indeterminate)
            {
                obj.SightProblemsFather = this.checkBoxSightProblemsFather.Checked;
            }
            if (this.checkBoxSightProblemsSiblings.CheckState != CheckState.Indeterminate)
            {
                obj.SightProblemsSiblings = this.checkBoxSightProblemsSiblings.Checked;
            }
            obj.SightProblemsComments = this.textBoxSightProblemsComments.Text;
            obj.SightComments = this.textBoxSightComments.Text;
            // Each row is converted and added with Add to whatever SightEntries already holds.
            // Calling this method twice on the same object therefore adds every row twice.
            foreach (ctrlPreSchoolSightEntry se in this.controlHolderSightEntries.RepeatedControls)
            {
                obj.SightEntries.Add(this.CreatePreSchoolSightEntry(se));
            }

            // A CV1 result is written only when its class name is not empty and at least one of
            // its result boxes is ticked. Otherwise CV1ClassName, CV1Date and both result flags on
            // the object keep their previous values. The CV2 block below works the same way.
            if (!textBoxCV1ClassName.Text.Equals(""))
            {
                if (checkBoxCV1ExaminationResultUncertain.Checked || checkBoxCV1ExaminationResultNormal.Checked)
                {
                    obj.CV1ClassName = this.textBoxCV1ClassName.Text;
                    obj.CV1Date = this.simpleDateTimePickerCV1Date.Value;
                    // Each result flag is guarded separately, so for example ticking "normal"
                    // alone writes true for normal and false for uncertain, unless the uncertain
                    // box is Indeterminate.
                    if(checkBoxCV1ExaminationResultNormal.CheckState != CheckState.Indeterminate)
                    {
                        obj.CV1ExaminationResultNormal = checkBoxCV1ExaminationResultNormal.Checked;
                    }
                    if(checkBoxCV1ExaminationResultUncertain.CheckState != CheckState.Indeterminate)
                    {
                        obj.CV1ExaminationResultUncertain = checkBoxCV1ExaminationResultUncertain.Checked;
                    }                    
                }
            }

            if (!textBoxCV2ClassName.Text.Equals(""))
            {
                if (checkBoxCV2ExaminationResultUncertain.Checked || checkBoxCV2ExaminationResultNormal.Checked)
                {
                    obj.CV2ClassName = this.textBoxCV2ClassName.Text;
                    obj.CV2Date = this.simpleDateTimePickerCV2Date.Value;
                    if(checkBoxCV2ExaminationResultNormal.CheckState != CheckState.Indeterminate)
                    {
                        obj.CV2ExaminationResultNormal = checkBoxCV2ExaminationResultNormal.Checked;
                    }
                    if(checkBoxCV2ExaminationResultUncertain.CheckState != CheckState.Indeterminate)
                    {
                        obj.CV2ExaminationResultUncertain = checkBoxCV2ExaminationResultUncertain.Checked;
                    }
                    
                }
            }

            // The hearing anamnesis follows the same rule as the sight fields above: Indeterminate
            // boxes are skipped and text is always copied.
            if (this.checkBoxMiddleEarInflamation.CheckState != CheckState.Indeterminate)
            {
                obj.MiddleEarInflamation = this.checkBoxMiddleEarInflamation.Checked;
            }
            if (this.checkBoxEarDrain.CheckState != CheckState.Indeterminate)
            {
                obj.EarDrain = this.checkBoxEarDrain.Checked;
            }
            if (this.checkBoxHearingAid.CheckState != CheckState.Indeterminate)
            {
                obj.HearingAid = this.checkBoxHearingAid.Checked;
            }
            if (this.checkBoxHearingOther.CheckState != CheckState.Indeterminate)
            {
                obj.HearingOther = this.checkBoxHearingOther.Checked;
            }
            obj.HearingAnamnesisComments = this.textBoxHearingAnamnesisComments.Text;
            if (this.checkBoxHearingProblemsMother.CheckState != CheckState.Indeterminate)
            {
                obj.HearingProblemsMother = this.checkBoxHearingProblemsMother.Checked;
            }
            if (this.checkBoxHearingProblemsFather.CheckState != CheckState.Indeterminate)
            {
                obj.HearingProblemsFather = this.checkBoxHearingProblemsFather.Checked;
            }
            if (this.checkBoxHearingProblemsSiblings.CheckState != CheckState.Indeterminate)
            {
                obj.HearingProblemsSiblings = this.checkBoxHearingProblemsSiblings.Checked;
            }
            obj.HearingProblemsComments = this.textBoxHearingProblemsComments.Text;
            obj.HearingComments = this.textBoxHearingComments.Text;
            // As with the sight rows, hearing rows are appended in holder order and are not
            // deduplicated.
            foreach (ctrlPreSchoolHearingEntry he in this.controlHolderHearingEntries.RepeatedControls)
            {
                obj.HearingEntries.Add(this.CreatePreSchoolHearingEntry(he));
            }
            return obj;
        }

        /// <summary>
        /// Copies one hearing row into a new PreSchoolHearingEntry. The seven tone values are
        /// stored as the raw box text, so "(45)" is kept with its brackets and an empty box stays
        /// empty rather than becoming a number. Both ear flags are copied as they are, so the
        /// one-ear rule depends on IsValid having been called first.
        /// </summary>
        private PreSchoolHearingEntry CreatePreSchoolHearingEntry(ctrlPreSchoolHearingEntry ctrlHE)
        {
            PreSchoolHearingEntry he = new PreSchoolHearingEntry()
            {
                ClassName = ctrlHE.textBoxClassName.Text,
                HearingEntryDate = ctrlHE.simpleDateTimePickerHearingEntryDate.Value,
                HearingEntryRight = ctrlHE.checkBoxRightEar.Checked,
                HearingEntryLeft = ctrlHE.checkBoxLeftEar.Checked,
                NoComments = ctrlHE.checkBoxCommentsNo.Checked,
                Hearing250 = ctrlHE.textBox250.Text,
                Hearing500 = ctrlHE.textBox500.Text,
                Hearing1000 = ctrlHE.textBox1000.Text,
                Hearing2000 = ctrlHE.textBox2000.Text,
                Hearing4000 = ctrlHE.textBox4000.Text,
                Hearing6000 = ctrlHE.textBox6000.Text,
                Hearing8000 = ctrlHE.textBox8000.Text,
                HearingEntryReferral = ctrlHE.checkBoxHearingReferral.Checked
            };
            return he;
        }

        /// <summary>
        /// Copies one sight row into a new PreSchoolSightEntry. The four eye values are taken as
        /// plain text with no parsing or range check here, and the binocular and referral flags
        /// come straight from their check boxes' Checked values.
        /// </summary>
        private PreSchoolSightEntry CreatePreSchoolSightEntry(ctrlPreSchoolSightEntry ctrlSE)
        {
            PreSchoolSightEntry se = new PreSchoolSightEntry()
            {
                ClassName = ctrlSE.textBoxClassName.Text,
                SightEntryDate = ctrlSE.simpleDateTimePickerSightEntryDate.Value,
                RightEyeWithoutCorrection = ctrlSE.textBoxRightEyeWithoutCorrection.Text,
                LeftEyeWithoutCorrection = ctrlSE.textBoxLeftEyeWithoutCorrection.Text,
                RightEyeWithCorrection = ctrlSE.textBoxRightEyeWithCorrection.Text,
                LeftEyeWithCorrection = ctrlSE.textBoxLeftEyeWithCorrection.Text,
                SightEntryBinocular = ctrlSE.checkBoxBinocularSight.Checked,
                SightEntryReferral = ctrlSE.checkBoxSightReferral.Checked
            };
            return se;
        } 
    }
}
