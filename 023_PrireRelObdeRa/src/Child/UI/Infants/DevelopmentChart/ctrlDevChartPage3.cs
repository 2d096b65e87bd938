/*
 * Drives one page of a development chart that has four visit columns (A1, B1, C1 and D1). For each
 * of four parent observations (sound, sight, squint and discharge) the page pairs a Main checkbox
 * array with a secondary one. The constructor builds the controls, blanks the four validation
 * labels, turns BOEL editing off, and wires the BOEL edit button and all 28 BOEL text boxes to
 * shared handlers before schema texts are applied. AllowVisitationEdit enables or disables the
 * eight arrays for one visit, then replays the Main arrays' change handlers and the column
 * enabling for that visit. IsValid checks the same visit column and marks the first unanswered
 * observation through the error provider. Both methods use the visit enum's numeric value as the
 * checkbox column index.
 */
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    // Lyder og syn
    public partial class ctrlDevChartPage3 : DevChartPageBase
    {
        /// <summary>
        /// Control fields for the page layout; the constructor calls InitializeComponent before any
        /// code in this class reads or subscribes to them.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Panel panel39;
        internal PrireRel.ObdeRa.Controls.Panel panel93;
        internal PrireRel.ObdeRa.Controls.Label label35;
        internal PrireRel.ObdeRa.Controls.Panel panel1;
        internal PrireRel.ObdeRa.Controls.Label label1;
        internal PrireRel.ObdeRa.Controls.Panel panel22;
        internal PrireRel.ObdeRa.Controls.Label label5;
        internal PrireRel.ObdeRa.Controls.Panel panel24;
        internal PrireRel.ObdeRa.Controls.Panel panel56;
        internal PrireRel.ObdeRa.Controls.Label label13;
        internal PrireRel.ObdeRa.Controls.Panel panel26;
        internal PrireRel.ObdeRa.Controls.Panel panel28;
        internal PrireRel.ObdeRa.Controls.Panel panel29;
        internal PrireRel.ObdeRa.Controls.Panel panel30;
        internal PrireRel.ObdeRa.Controls.Panel panel40;
        internal PrireRel.ObdeRa.Controls.Panel panel41;
        internal PrireRel.ObdeRa.Controls.Panel panel48;
        internal PrireRel.ObdeRa.Controls.Panel panel49;
        internal PrireRel.ObdeRa.Controls.Panel panel50;
        internal PrireRel.ObdeRa.Controls.Panel panel51;
        internal PrireRel.ObdeRa.Controls.Panel panel52;
        internal PrireRel.ObdeRa.Controls.Panel panel53;
        internal PrireRel.ObdeRa.Controls.Panel panel54;
        internal PrireRel.ObdeRa.Controls.Panel panel55;
        internal PrireRel.ObdeRa.Controls.Panel panel67;
        internal PrireRel.ObdeRa.Controls.Panel panel71;
        internal PrireRel.ObdeRa.Controls.Panel panel72;
        internal PrireRel.ObdeRa.Controls.Panel panel98;
        internal PrireRel.ObdeRa.Controls.Panel panel99;
        internal PrireRel.ObdeRa.Controls.Panel panel100;
        internal PrireRel.ObdeRa.Controls.Panel panel101;
        internal PrireRel.ObdeRa.Controls.Panel panel102;
        internal PrireRel.ObdeRa.Controls.Panel panel103;
        internal PrireRel.ObdeRa.Controls.Panel panel104;
        internal PrireRel.ObdeRa.Controls.Panel panel107;
        internal PrireRel.ObdeRa.Controls.Panel panel108;
        internal PrireRel.ObdeRa.Controls.Panel panel109;
        internal PrireRel.ObdeRa.Controls.Panel panel110;
        internal PrireRel.ObdeRa.Controls.Panel panel111;
        internal PrireRel.ObdeRa.Controls.Panel panel112;
        internal PrireRel.ObdeRa.Controls.Panel panel113;
        internal PrireRel.ObdeRa.Controls.Panel panel114;
        internal PrireRel.ObdeRa.Controls.Panel panel115;
        internal PrireRel.ObdeRa.Controls.Panel panel118;
        internal PrireRel.ObdeRa.Controls.Panel panel119;
        internal PrireRel.ObdeRa.Controls.Panel panel120;
        internal PrireRel.ObdeRa.Controls.Panel panel121;
        internal PrireRel.ObdeRa.Controls.Panel panel122;
        internal PrireRel.ObdeRa.Controls.Panel panel123;
        internal PrireRel.ObdeRa.Controls.Panel panel124;
        internal PrireRel.ObdeRa.Controls.Panel panel125;
        internal PrireRel.ObdeRa.Controls.Panel panel126;
        internal PrireRel.ObdeRa.Controls.Panel panel129;
        internal PrireRel.ObdeRa.Controls.Panel panel130;
        internal PrireRel.ObdeRa.Controls.Panel panel131;
        internal PrireRel.ObdeRa.Controls.Panel panel132;
        internal PrireRel.ObdeRa.Controls.Panel panel133;
        internal PrireRel.ObdeRa.Controls.Panel panel134;
        internal PrireRel.ObdeRa.Controls.Panel panel58;
        internal PrireRel.ObdeRa.Controls.Panel panel62;
        internal PrireRel.ObdeRa.Controls.Label label23;
        internal PrireRel.ObdeRa.Controls.Label label24;
        internal PrireRel.ObdeRa.Controls.Panel panel63;
        internal PrireRel.ObdeRa.Controls.Label label25;
        internal PrireRel.ObdeRa.Controls.Label label27;
        internal PrireRel.ObdeRa.Controls.Label boel1Row1Label;
        internal PrireRel.ObdeRa.Controls.Label boel1Row2Label;
        internal PrireRel.ObdeRa.Controls.Label boel2Row2Label;
        internal PrireRel.ObdeRa.Controls.Label boel2Row1Label;
        internal PrireRel.ObdeRa.Controls.Panel panel45;
        internal PrireRel.ObdeRa.Controls.Panel panelChildReactToSound;
        internal PrireRel.ObdeRa.Controls.Panel panelChildCanSee;
        internal PrireRel.ObdeRa.Controls.Label label32;
        internal PrireRel.ObdeRa.Controls.Panel panelSquint;
        internal PrireRel.ObdeRa.Controls.Panel panelDischarge;
        internal PrireRel.ObdeRa.Controls.Label label10;
        internal PrireRel.ObdeRa.Controls.Label label11;
        internal PrireRel.ObdeRa.Controls.Label label12;
        /// <summary>
        /// The four secondary observation arrays. IsValid reads one of them only when its Main
        /// partner is unticked for the visit being checked. AllowVisitationEdit enables each one by
        /// its own ShowADash to ShowDDash flag.
        /// </summary>
        internal ctrlCheckBoxArray cbaParentsObsChildReactToSound;
        internal ctrlCheckBoxArray cbaParentsObsChildCanSee;
        internal ctrlCheckBoxArray cbaParentsObsChildCanSquint;
        internal ctrlCheckBoxArray cbaParentsObsDischarge;
        /// <summary>
        /// The four Main observation arrays. If a Main array hides a visit's column, IsValid skips
        /// that observation for that visit. AllowVisitationEdit calls their ArrayCheckedChange
        /// handlers directly after it changes Enabled.
        /// </summary>
        internal ctrlCheckBoxArray cbaParentsObsMainChildReactToSound;
        internal ctrlCheckBoxArray cbaParentsObsMainChildCanSee;
        internal ctrlCheckBoxArray cbaParentsObsMainChildCanSquint;
        internal ctrlCheckBoxArray cbaParentsObsMainDischarge;
        internal PrireRel.ObdeRa.Controls.Label label6;
        internal PrireRel.ObdeRa.Controls.Label label7;
        internal PrireRel.ObdeRa.Controls.Label label31;
        internal PrireRel.ObdeRa.Controls.Label label33;
        internal PrireRel.ObdeRa.Controls.Label label34;
        internal PrireRel.ObdeRa.Controls.Label label39;
        internal PrireRel.ObdeRa.Controls.Label label40;
        internal PrireRel.ObdeRa.Controls.Label label41;
        internal PrireRel.ObdeRa.Controls.Label label42;
        internal PrireRel.ObdeRa.Controls.Label label43;
        internal PrireRel.ObdeRa.Controls.Label label44;
        internal PrireRel.ObdeRa.Controls.Label label45;
        internal PrireRel.ObdeRa.Controls.Label label46;
        internal PrireRel.ObdeRa.Controls.Label label47;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBOEL_NOT_OK_1;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBOEL_OK_1;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBOEL_NOT_OK_2;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBOEL_OK_2;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxBOELNotCarriedOut;
        /// <summary>
        /// Its Click is wired to buttonEditBOEL_Click in the constructor, not through a designer
        /// property.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Button buttonEditBOEL;
        /// <summary>
        /// The 28 BOEL entry boxes come in pairs with suffixes _1 and _2, and each is subscribed to
        /// textBox_BOEL_KeyPress in the constructor. The four personality text boxes further down
        /// get no such handler.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSteadyMovementOfTheHead_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxSteadyMovementOfTheHead_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxEyeContact_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxEyeContact_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxGraspsForTheStick_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxGraspsForTheStick_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHoldsOn_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxHoldsOn_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxContactSmile_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxContactSmile_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFollowsTheStickWithEyes_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFollowsTheStickWithEyes_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxEyeAxesParallel_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxEyeAxesParallel_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxConstantBabbling_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxConstantBabbling_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPutTheStickInMouth_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxPutTheStickInMouth_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFollowsTheMobileWithEyes_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxFollowsTheMobileWithEyes_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTurnLeftToBell1_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTurnLeftToBell1_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTurnRightToBell1_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTurnRightToBell1_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTurnLeftToBell2_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTurnLeftToBell2_2;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTurnRightToBell2_1;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxTurnRightToBell2_2;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerBOELDate_1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerBOELDate_2;
        private PrireRel.ObdeRa.Controls.TextBox textBoxDPersonality;
        internal PrireRel.ObdeRa.Controls.Panel panel3;
        internal PrireRel.ObdeRa.Controls.Panel panel4;
        internal PrireRel.ObdeRa.Controls.Panel panel6;
        internal PrireRel.ObdeRa.Controls.Label label30;
        internal PrireRel.ObdeRa.Controls.Panel panel8;
        private PrireRel.ObdeRa.Controls.TextBox textBoxCPersonality;
        internal PrireRel.ObdeRa.Controls.Panel panel9;
        internal PrireRel.ObdeRa.Controls.Label label2;
        internal PrireRel.ObdeRa.Controls.Panel panel10;
        private PrireRel.ObdeRa.Controls.TextBox textBoxBPersonality;
        internal PrireRel.ObdeRa.Controls.Panel panel12;
        internal PrireRel.ObdeRa.Controls.Label label3;
        internal PrireRel.ObdeRa.Controls.Panel panel13;
        private PrireRel.ObdeRa.Controls.TextBox textBoxAPersonality;
        internal PrireRel.ObdeRa.Controls.Panel panel2;
        internal PrireRel.ObdeRa.Controls.Panel panel7;
        internal PrireRel.ObdeRa.Controls.Panel panel11;
        /// <summary>
        /// These four labels are anchors for devChart3ErrorProvider. setValidatingLabels empties
        /// their text, so a missing answer shows up as the error mark that IsValid places beside
        /// the label.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label validatingDischargeLabel;
        private PrireRel.ObdeRa.Controls.Label validatingCrossEyedLabel;
        private PrireRel.ObdeRa.Controls.Label validatingChildIsSeeingLabel;
        private PrireRel.ObdeRa.Controls.Label validatingResponseToLightLabel;
        /// <summary>
        /// Shared by every IsValid call and cleared at the start of each one, so after a call at
        /// most one observation label carries an error from it.
        /// </summary>
        private System.Windows.Forms.ErrorProvider devChart3ErrorProvider;
        internal PrireRel.ObdeRa.Controls.Label label9;
        internal PrireRel.ObdeRa.Controls.Label label14;
        internal PrireRel.ObdeRa.Controls.Label label15;
        internal PrireRel.ObdeRa.Controls.Label label26;
        /// <summary>
        /// Standard designer container for components that need disposing with the control.
        /// </summary>
        private System.ComponentModel.IContainer components;
        private bool _boolAllowBOELEditing;


        /// <summary>
        /// Order matters here. InitializeComponent must run first because every later step reads or
        /// subscribes to its controls, and SchemaUIHelper.ModifySchemaTexts runs last, once all
        /// labels and handlers are in place.
        /// </summary>
        public ctrlDevChartPage3()
        {
            InitializeComponent();
            // Blanks the design-time text of the four validation labels before any validation can
            // run.
            setValidatingLabels();

            // The page starts with AllowBOELEditing false, and this is set before buttonEditBOEL's
            // Click handler is attached.
            AllowBOELEditing = false;

            buttonEditBOEL.Click += buttonEditBOEL_Click;

            // One delegate instance is shared by all 28 BOEL text boxes, so every box, whether the
            // _1 or the _2 of a pair, runs the same textBox_BOEL_KeyPress logic.
            KeyPressEventHandler Textbox_KeyPress = textBox_BOEL_KeyPress;
            textBoxConstantBabbling_1.KeyPress += Textbox_KeyPress;
            textBoxConstantBabbling_2.KeyPress += Textbox_KeyPress;
            textBoxContactSmile_1.KeyPress += Textbox_KeyPress;
            textBoxContactSmile_2.KeyPress += Textbox_KeyPress;
            textBoxEyeAxesParallel_1.KeyPress += Textbox_KeyPress;
            textBoxEyeAxesParallel_2.KeyPress += Textbox_KeyPress;
            textBoxEyeContact_1.KeyPress += Textbox_KeyPress;
            textBoxEyeContact_2.KeyPress += Textbox_KeyPress;
            textBoxFollowsTheMobileWithEyes_1.KeyPress += Textbox_KeyPress;
            textBoxFollowsTheMobileWithEyes_2.KeyPress += Textbox_KeyPress;
            textBoxFollowsTheStickWithEyes_1.KeyPress += Textbox_KeyPress;
            textBoxFollowsTheStickWithEyes_2.KeyPress += Textbox_KeyPress;
            textBoxGraspsForTheStick_1.KeyPress += Textbox_KeyPress;
            textBoxGraspsForTheStick_2.KeyPress += Textbox_KeyPress;
            textBoxHoldsOn_1.KeyPress += Textbox_KeyPress;
            textBoxHoldsOn_2.KeyPress += Textbox_KeyPress;
            textBoxPutTheStickInMouth_1.KeyPress += Textbox_KeyPress;
            textBoxPutTheStickInMouth_2.KeyPress += Textbox_KeyPress;
            textBoxSteadyMovementOfTheHead_1.KeyPress += Textbox_KeyPress;
            textBoxSteadyMovementOfTheHead_2.KeyPress += Textbox_KeyPress;
            textBoxTurnLeftToBell1_1.KeyPress += Textbox_KeyPress;
            textBoxTurnLeftToBell1_2.KeyPress += Textbox_KeyPress;
            textBoxTurnLeftToBell2_1.KeyPress += Textbox_KeyPress;
            textBoxTurnLeftToBell2_2.KeyPress += Textbox_KeyPress;
            textBoxTurnRightToBell1_1.KeyPress += Textbox_KeyPress;
            textBoxTurnRightToBell1_2.KeyPress += Textbox_KeyPress;
            textBoxTurnRightToBell2_1.KeyPress += Textbox_KeyPress;
            textBoxTurnRightToBell2_2.KeyPress += Textbox_KeyPress;

            // Called last and given the whole page, once every control and handler above exists.
            SchemaUIHelper.ModifySchemaTexts(this);
        }


        public event BOELEditingEventHandler BOELEditingStarted;

        /// <summary>
        /// For one visit, sets Enabled on each of the eight observation arrays to that array's show
        /// flag for the visit ANDed with allow. An array whose column is hidden for the visit
        /// therefore stays disabled even when allow is true. Enabled is a single property per
        /// array, so the most recent call decides it for every column of that array.
        /// </summary>
        public void AllowVisitationEdit(enumVisitationType visit, bool allow)
        {
            // Visit values other than A1, B1, C1 and D1 match no case and leave Enabled untouched.
            // The handler replay and enableCheckBoxColumn below still run for them.
            switch (visit)
            {
                case enumVisitationType.A1:
                    // Example: for visit A1 with allow true, an array is enabled only if its
                    // ShowADash is true. With allow false, all eight arrays are disabled whatever
                    // their flags.
                    cbaParentsObsMainChildReactToSound.Enabled = cbaParentsObsMainChildReactToSound.ShowADash && allow;
                    cbaParentsObsChildReactToSound.Enabled = cbaParentsObsChildReactToSound.ShowADash && allow;
                    cbaParentsObsMainChildCanSee.Enabled = cbaParentsObsMainChildCanSee.ShowADash && allow;
                    cbaParentsObsChildCanSee.Enabled = cbaParentsObsChildCanSee.ShowADash && allow;
                    cbaParentsObsMainChildCanSquint.Enabled = cbaParentsObsMainChildCanSquint.ShowADash && allow;
                    cbaParentsObsChildCanSquint.Enabled = cbaParentsObsChildCanSquint.ShowADash && allow;
                    cbaParentsObsMainDischarge.Enabled = cbaParentsObsMainDischarge.ShowADash && allow;
                    cbaParentsObsDischarge.Enabled = cbaParentsObsDischarge.ShowADash && allow;
                    break;

                // Same rule as A1, keyed on each array's ShowBDash flag.
                case enumVisitationType.B1:
                    cbaParentsObsMainChildReactToSound.Enabled = cbaParentsObsMainChildReactToSound.ShowBDash && allow;
                    cbaParentsObsChildReactToSound.Enabled = cbaParentsObsChildReactToSound.ShowBDash && allow;
                    cbaParentsObsMainChildCanSee.Enabled = cbaParentsObsMainChildCanSee.ShowBDash && allow;
                    cbaParentsObsChildCanSee.Enabled = cbaParentsObsChildCanSee.ShowBDash && allow;
                    cbaParentsObsMainChildCanSquint.Enabled = cbaParentsObsMainChildCanSquint.ShowBDash && allow;
                    cbaParentsObsChildCanSquint.Enabled = cbaParentsObsChildCanSquint.ShowBDash && allow;
                    cbaParentsObsMainDischarge.Enabled = cbaParentsObsMainDischarge.ShowBDash && allow;
                    cbaParentsObsDischarge.Enabled = cbaParentsObsDischarge.ShowBDash && allow;
                    break;

                // Same rule, keyed on ShowCDash.
                case enumVisitationType.C1:
                    cbaParentsObsMainChildReactToSound.Enabled = cbaParentsObsMainChildReactToSound.ShowCDash && allow;
                    cbaParentsObsChildReactToSound.Enabled = cbaParentsObsChildReactToSound.ShowCDash && allow;
                    cbaParentsObsMainChildCanSee.Enabled = cbaParentsObsMainChildCanSee.ShowCDash && allow;
                    cbaParentsObsChildCanSee.Enabled = cbaParentsObsChildCanSee.ShowCDash && allow;
                    cbaParentsObsMainChildCanSquint.Enabled = cbaParentsObsMainChildCanSquint.ShowCDash && allow;
                    cbaParentsObsChildCanSquint.Enabled = cbaParentsObsChildCanSquint.ShowCDash && allow;
                    cbaParentsObsMainDischarge.Enabled = cbaParentsObsMainDischarge.ShowCDash && allow;
                    cbaParentsObsDischarge.Enabled = cbaParentsObsDischarge.ShowCDash && allow;
                    break;

                // Same rule, keyed on ShowDDash.
                case enumVisitationType.D1:
                    cbaParentsObsMainChildReactToSound.Enabled = cbaParentsObsMainChildReactToSound.ShowDDash && allow;
                    cbaParentsObsChildReactToSound.Enabled = cbaParentsObsChildReactToSound.ShowDDash && allow;
                    cbaParentsObsMainChildCanSee.Enabled = cbaParentsObsMainChildCanSee.ShowDDash && allow;
                    cbaParentsObsChildCanSee.Enabled = cbaParentsObsChildCanSee.ShowDDash && allow;
                    cbaParentsObsMainChildCanSquint.Enabled = cbaParentsObsMainChildCanSquint.ShowDDash && allow;
                    cbaParentsObsChildCanSquint.Enabled = cbaParentsObsChildCanSquint.ShowDDash && allow;
                    cbaParentsObsMainDischarge.Enabled = cbaParentsObsMainDischarge.ShowDDash && allow;
                    cbaParentsObsDischarge.Enabled = cbaParentsObsDischarge.ShowDDash && allow;
                    break;
            }

            // Builds an event whose ElementIndex is the visit's numeric enum value, the same index
            // IsValid passes to getCheckBoxItem. This lines up with the arrays only while the enum
            // values follow the arrays' column order.
            ArrayEventArgs e = new ArrayEventArgs();
            e.ElementIndex = (int)visit;

            // The Main arrays' change handlers are called directly after Enabled is set, so their
            // logic runs now for this visit's column and sees the new Enabled state. The secondary
            // arrays get no such replay.
            cbaParentsObsMainChildReactToSound_ArrayCheckedChange(cbaParentsObsMainChildReactToSound, e);
            cbaParentsObsMainChildCanSee_ArrayCheckedChange(cbaParentsObsMainChildCanSee, e);
            cbaParentsObsMainChildCanSquint_ArrayCheckedChange(cbaParentsObsMainChildCanSquint, e);
            cbaParentsObsMainDischarge_ArrayCheckedChange(cbaParentsObsMainDischarge, e);

            // Runs last with the same visit and allow, after the arrays and the Main handlers have
            // been updated.
            enableCheckBoxColumn(visit, allow);
        }

        /// <summary>
        /// Checks one visit column and returns false at the first unanswered observation, in the
        /// fixed order sound, sight, squint, discharge. Only that observation's label gets an
        /// error, even if later ones are also unanswered. An observation counts as answered if its
        /// Main box in the column is ticked, or if the secondary array shows the column and its box
        /// there is ticked.
        /// </summary>
        public bool IsValid(enumVisitationType visType)
        {
            // Removes the error left by the previous call first, so a passing validation leaves no
            // mark behind.
            devChart3ErrorProvider.Clear();
            // The enum's numeric value is used directly as the checkbox column index, the same
            // convention AllowVisitationEdit uses for ElementIndex.
            int index = (int)visType;
            switch (visType)
            {
                case enumVisitationType.A1:
                    // If the Main array hides the A1 column, the whole sound observation is
                    // skipped, even when the secondary array shows that column.
                    if (cbaParentsObsMainChildReactToSound.ShowADash)
                    {
                        // A Main tick answers the observation. The secondary array is read only
                        // when the Main box is unticked.
                        if (!cbaParentsObsMainChildReactToSound.getCheckBoxItem(index).Checked)
                        {
                            // Example with the Main box unticked: a secondary array with ShowADash
                            // false fails at once, a shown but unticked box also fails, and a
                            // ticked box passes on to the sight check. The || short-circuits, so
                            // getCheckBoxItem is never called on a secondary array whose column is
                            // hidden.
                            if (!cbaParentsObsChildReactToSound.ShowADash || !cbaParentsObsChildReactToSound.getCheckBoxItem(index).Checked)
                            {
                                // In every visit case, the sound observation's error is anchored
                                // on validatingResponseToLightLabel.
                                devChart3ErrorProvider.SetError(validatingResponseToLightLabel, "Mangler at udfylde");

                                return false;
                            }
                        }
                    }

                    // The sight check runs only after sound has passed or been skipped, and its
                    // error goes on validatingChildIsSeeingLabel.
                    if (cbaParentsObsMainChildCanSee.ShowADash)
                    {
                        if (!cbaParentsObsMainChildCanSee.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildCanSee.ShowADash || !cbaParentsObsChildCanSee.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingChildIsSeeingLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }

                    // The squint check, with its error on validatingCrossEyedLabel, runs only once
                    // sound and sight are settled.
                    if (cbaParentsObsMainChildCanSquint.ShowADash)
                    {
                        if (!cbaParentsObsMainChildCanSquint.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildCanSquint.ShowADash || !cbaParentsObsChildCanSquint.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingCrossEyedLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }

                    // Discharge is checked last, so its error appears only when the other three
                    // observations pass or are skipped.
                    if (cbaParentsObsMainDischarge.ShowADash)
                    {
                        if (!cbaParentsObsMainDischarge.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsDischarge.ShowADash || !cbaParentsObsDischarge.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingDischargeLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }
                    break;

                // B1 repeats the same four checks in the same order, keyed on ShowBDash and the B1
                // column index.
                case enumVisitationType.B1:
                    if (cbaParentsObsMainChildReactToSound.ShowBDash)
                    {
                        if (!cbaParentsObsMainChildReactToSound.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildReactToSound.ShowBDash || !cbaParentsObsChildReactToSound.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingResponseToLightLabel, "Mangler at udfylde");

                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainChildCanSee.ShowBDash)
                    {
                        if (!cbaParentsObsMainChildCanSee.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildCanSee.ShowBDash || !cbaParentsObsChildCanSee.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingChildIsSeeingLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainChildCanSquint.ShowBDash)
                    {
                        if (!cbaParentsObsMainChildCanSquint.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildCanSquint.ShowBDash || !cbaParentsObsChildCanSquint.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingCrossEyedLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainDischarge.ShowBDash)
                    {
                        if (!cbaParentsObsMainDischarge.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsDischarge.ShowBDash || !cbaParentsObsDischarge.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingDischargeLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }
                    break;

                // C1 repeats the same four checks, keyed on ShowCDash.
                case enumVisitationType.C1:
                    if (cbaParentsObsMainChildReactToSound.ShowCDash)
                    {
                        if (!cbaParentsObsMainChildReactToSound.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildReactToSound.ShowCDash || !cbaParentsObsChildReactToSound.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingResponseToLightLabel, "Mangler at udfylde");

                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainChildCanSee.ShowCDash)
                    {
                        if (!cbaParentsObsMainChildCanSee.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildCanSee.ShowCDash || !cbaParentsObsChildCanSee.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingChildIsSeeingLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainChildCanSquint.ShowCDash)
                    {
                        if (!cbaParentsObsMainChildCanSquint.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildCanSquint.ShowCDash || !cbaParentsObsChildCanSquint.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingCrossEyedLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainDischarge.ShowCDash)
                    {
                        if (!cbaParentsObsMainDischarge.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsDischarge.ShowCDash || !cbaParentsObsDischarge.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingDischargeLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }
                    break;

                // D1 repeats the same four checks, keyed on ShowDDash.
                case enumVisitationType.D1:
                    if (cbaParentsObsMainChildReactToSound.ShowDDash)
                    {
                        if (!cbaParentsObsMainChildReactToSound.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildReactToSound.ShowDDash || !cbaParentsObsChildReactToSound.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingResponseToLightLabel, "Mangler at udfylde");

                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainChildCanSee.ShowDDash)
                    {
                        if (!cbaParentsObsMainChildCanSee.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildCanSee.ShowDDash || !cbaParentsObsChildCanSee.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingChildIsSeeingLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainChildCanSquint.ShowDDash)
                    {
                        if (!cbaParentsObsMainChildCanSquint.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsChildCanSquint.ShowDDash || !cbaParentsObsChildCanSquint.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingCrossEyedLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }

                    if (cbaParentsObsMainDischarge.ShowDDash)
                    {
                        if (!cbaParentsObsMainDischarge.getCheckBoxItem(index).Checked)
                        {
                            if (!cbaParentsObsDischarge.ShowDDash || !cbaParentsObsDischarge.getCheckBoxItem(index).Checked)
                            {
                                devChart3ErrorProvider.SetError(validatingDischargeLabel, "Mangler at udfylde");
                                return false;
                            }
                        }
                    }
                    break;
            }

            // Reached when every check for the visit passed or was skipped, or when visType
            // matched no case. A visit whose column all four Main arrays hide is therefore always
            // valid.
            return true;
        }

        /// <summary>
        /// Only the Text of the four labels is cleared. Any error already set on them by
        /// devChart3ErrorProvider stays until the next IsValid call clears it.
        /// </summary>
        internal void setValidatingLabels()
        {
            validatingChildIsSeeingLabel.Text = "";
            validatingCrossEyedLabel.Text = "";
            validatingDischargeLabel.Text = "";
            validatingResponseToLightLabel.Text = "";
        }

        /// <summary>
        /// Always validates visit A1, whatever visit is in use, and discards the result without
        /// setting e.Cancel. Its only effect is to refresh the error mark, and focus is never held
        /// back.
        /// </summary>
        private void validatingSETLabel_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {
            IsValid(enumVisitationType.A1);
        }
    }
}
