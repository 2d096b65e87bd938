/*
 * Shows a development chart page for an infant, with one column of check boxes per visitation
 * across four sections: reflexes, head, skin and navel, and motor skills. The constructor builds
 * the controls, fills the visitation combo box with four entries, hooks up the edit button and
 * combo handlers, and leaves the four visitation date pickers disabled and blank. fillGUI copies
 * one data object into a single column. It sets that visitation's date picker, then sets the check
 * box at the visitation's integer value in every check box array. Four events tell owners about
 * editing, selection, saving and resetting, each raised through a protected On… helper that first
 * checks for subscribers.
 */
using System;
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Framework;
using log4net;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage1 : DevChartPageBase
    {
        /// <summary>
        /// Layout panels and caption labels created by InitializeComponent; the code here uses them
        /// only through the designer setup.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.Panel panelTop;
        internal PrireRel.ObdeRa.Controls.Panel panel16;
        internal PrireRel.ObdeRa.Controls.Panel panel24;
        internal PrireRel.ObdeRa.Controls.Panel panel33;
        internal PrireRel.ObdeRa.Controls.Panel panel41;
        internal PrireRel.ObdeRa.Controls.Label label11;
        internal PrireRel.ObdeRa.Controls.Label label12;
        internal PrireRel.ObdeRa.Controls.Label label22;
        internal PrireRel.ObdeRa.Controls.Label label27;
        internal PrireRel.ObdeRa.Controls.Panel panelReflexes;
        internal PrireRel.ObdeRa.Controls.Panel panelHead;
        internal PrireRel.ObdeRa.Controls.Panel panelSkinAndNavel;
        internal PrireRel.ObdeRa.Controls.Panel panel52;
        internal PrireRel.ObdeRa.Controls.Label label13;
        internal PrireRel.ObdeRa.Controls.Label label14;
        internal PrireRel.ObdeRa.Controls.Label labelReflexesGrasping;
        internal PrireRel.ObdeRa.Controls.Label label17;
        internal PrireRel.ObdeRa.Controls.Label label19;
        internal PrireRel.ObdeRa.Controls.Label label20;
        internal PrireRel.ObdeRa.Controls.Panel panel49;
        internal PrireRel.ObdeRa.Controls.Label label23;
        internal PrireRel.ObdeRa.Controls.Label label24;
        internal PrireRel.ObdeRa.Controls.Label labelLargeFontanelle;
        internal PrireRel.ObdeRa.Controls.Panel panel66;
        internal PrireRel.ObdeRa.Controls.Label label30;
        internal PrireRel.ObdeRa.Controls.Label labelSkinNavelEczema;
        internal PrireRel.ObdeRa.Controls.Label label32;
        internal PrireRel.ObdeRa.Controls.Label label33;
        internal PrireRel.ObdeRa.Controls.Label labelSkinNavelSkinAndDiaperRegion;
        internal PrireRel.ObdeRa.Controls.Label label35;
        internal PrireRel.ObdeRa.Controls.Panel panelMotorik;
        internal PrireRel.ObdeRa.Controls.Label label36;
        internal PrireRel.ObdeRa.Controls.Label label37;
        internal PrireRel.ObdeRa.Controls.Label label38;
        internal PrireRel.ObdeRa.Controls.Label label39;
        internal PrireRel.ObdeRa.Controls.Label label40;
        internal PrireRel.ObdeRa.Controls.Label label41;
        internal PrireRel.ObdeRa.Controls.Label label42;
        internal PrireRel.ObdeRa.Controls.Label label43;
        internal PrireRel.ObdeRa.Controls.Label label44;
        internal PrireRel.ObdeRa.Controls.Panel panel144;
        internal PrireRel.ObdeRa.Controls.Label labelHoldsHeadInMidPosition;
        /// <summary>
        /// Check box arrays for single findings. fillGUI reaches one box in each array with
        /// getCheckBoxItem, passing the visitation's integer value, so each array needs an item at
        /// every index a visitation type can have.
        /// </summary>
        internal ctrlCheckBoxArray cbaReflexesSuckling;
        internal ctrlCheckBoxArray cbaReflexesSearching;
        internal ctrlCheckBoxArray cbaReflexesWalking;
        internal ctrlCheckBoxArray cbaReflexesCreeping;
        internal ctrlCheckBoxArray cbaReflexesGrasping;
        internal ctrlCheckBoxArray cbaReflexesMoro;
        internal ctrlCheckBoxArray cbaReflexesBabinski;
        internal ctrlCheckBoxArray cbaHeadLargeFontanelle;
        internal ctrlCheckBoxArray cbaHeadSymmetric;
        internal ctrlCheckBoxArray cbaHeadCraniotabes;
        internal ctrlCheckBoxArray cbaSkinNavelNavel;
        internal ctrlCheckBoxArray checkBoxArraySkinNavelSkinAndDiaperRegion;
        internal ctrlCheckBoxArray cbaSkinNavelCradleCap;
        internal ctrlCheckBoxArray cbaMotorSkillsHoldHeadInPos;
        internal ctrlCheckBoxArray cbaMotorSkillRaisesHeadInShoulderStomachPos;
        internal ctrlCheckBoxArray cbaMotorSkillRestOnStrechedArmsInStomachPos;
        internal ctrlCheckBoxArray cbaMotorSkillRollsOverFromStomachToBack;
        internal ctrlCheckBoxArray cbaMotorSkillRollsOverFromBackToStomach;
        internal ctrlCheckBoxArray cbaMotorSkillPullOneSelfbyArms;
        internal ctrlCheckBoxArray cbaMotorSkillStandOnFlatFoot;
        internal ctrlCheckBoxArray cbaMotorSkillSitsSteadilyWithoutSupport;
        internal ctrlCheckBoxArray cbaMotorSkillIsPreparingToCrawl;
        internal ctrlCheckBoxArray cbaMotorSkillIsPreparingToStandWithSupport;
        /// <summary>
        /// Per-section "normal" arrays, one each for reflexes, head, skin and navel, and motor
        /// skills. fillGUI fills them from the NormalCondition… fields like any other finding.
        /// </summary>
        internal ctrlCheckBoxArray cbaReflexesNormal;
        internal ctrlCheckBoxArray cbaHeadNormal;
        internal ctrlCheckBoxArray cbaSkinAndNavelNormal;
        internal ctrlCheckBoxArray cbaMotorSkillsNormal;
        /// <summary>
        /// Gets four items in the constructor, in the order A1, B1, C1, D1, each text built from
        /// "Besøg " and the matching SchemaUIHelper text.
        /// </summary>
        private PrireRel.ObdeRa.Controls.ComboBox cmbVisitationToEdit;
        internal PrireRel.ObdeRa.Controls.Label label1;
        /// <summary>
        /// Its Click event is subscribed in the constructor, after InitializeComponent has created
        /// it.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Button buttonEdit;
        /// <summary>
        /// Container for designer components; Dispose releases it when the control is disposed with
        /// disposing set to true.
        /// </summary>
        private System.ComponentModel.IContainer components;
        internal PrireRel.ObdeRa.Controls.Panel panel1;
        internal PrireRel.ObdeRa.Controls.Panel panel2;
        internal PrireRel.ObdeRa.Controls.Panel panel3;
        internal PrireRel.ObdeRa.Controls.Panel panel4;
        internal PrireRel.ObdeRa.Controls.Panel panel5;
        internal PrireRel.ObdeRa.Controls.Panel panel6;
        internal PrireRel.ObdeRa.Controls.Panel panel7;
        internal PrireRel.ObdeRa.Controls.Panel panel8;
        internal PrireRel.ObdeRa.Controls.Panel panel9;
        internal PrireRel.ObdeRa.Controls.Panel panel10;
        internal PrireRel.ObdeRa.Controls.Panel panel11;
        internal PrireRel.ObdeRa.Controls.Panel panelEksem;
        internal PrireRel.ObdeRa.Controls.Panel panel13;
        internal PrireRel.ObdeRa.Controls.Panel panelHuden;
        internal PrireRel.ObdeRa.Controls.Panel panelFarver;
        internal PrireRel.ObdeRa.Controls.Panel panelNavle;
        internal PrireRel.ObdeRa.Controls.Panel panel19;
        internal PrireRel.ObdeRa.Controls.Panel panel20;
        internal PrireRel.ObdeRa.Controls.Panel panel21;
        internal PrireRel.ObdeRa.Controls.Panel panel22;
        internal PrireRel.ObdeRa.Controls.Panel panel23;
        internal PrireRel.ObdeRa.Controls.Panel panelGribeHaand;
        internal PrireRel.ObdeRa.Controls.Panel panel27;
        internal PrireRel.ObdeRa.Controls.Panel panelGribeFod;
        internal PrireRel.ObdeRa.Controls.Panel panelSoege;
        internal PrireRel.ObdeRa.Controls.Panel panelSutte;
        internal PrireRel.ObdeRa.Controls.Panel panel14;
        internal PrireRel.ObdeRa.Controls.Panel panel31;
        internal PrireRel.ObdeRa.Controls.Panel panel32;
        internal PrireRel.ObdeRa.Controls.Panel panel34;
        internal PrireRel.ObdeRa.Controls.Panel panelSplitter02;
        internal PrireRel.ObdeRa.Controls.Panel panelSplitter03B;
        internal PrireRel.ObdeRa.Controls.Panel panelSplitter03;
        internal PrireRel.ObdeRa.Controls.Panel panelSplitter01;
        internal PrireRel.ObdeRa.Controls.Label label2;
        internal ctrlCheckBoxArray cbaSkinNavelEczema;
        internal ctrlCheckBoxArray cbaSkinNavelDrySkin;
        internal ctrlCheckBoxArray cbaSkinNavelColours;
        /// <summary>
        /// Validation labels for the four sections. The constructor calls setValidatingLabels on
        /// them right after InitializeComponent.
        /// </summary>
        private PrireRel.ObdeRa.Controls.Label validatingReflexesLabel;
        private PrireRel.ObdeRa.Controls.Label validatingHeadLabel;
        private PrireRel.ObdeRa.Controls.Label validatingSkinAndNavelLabel;
        private PrireRel.ObdeRa.Controls.Label validatingMotorSkillsLabel;
        private System.Windows.Forms.ErrorProvider devChartErrorProvider;
        internal PrireRel.ObdeRa.Controls.Label label5;
        internal PrireRel.ObdeRa.Controls.Label label4;
        internal PrireRel.ObdeRa.Controls.Label label3;
        internal PrireRel.ObdeRa.Controls.Label label10;
        internal PrireRel.ObdeRa.Controls.Label label18;
        internal PrireRel.ObdeRa.Controls.Label label21;
        internal PrireRel.ObdeRa.Controls.Label label26;
        internal PrireRel.ObdeRa.Controls.Label label6;
        internal PrireRel.ObdeRa.Controls.Label label7;
        internal PrireRel.ObdeRa.Controls.Label label8;
        internal PrireRel.ObdeRa.Controls.Label label9;
        internal PrireRel.ObdeRa.Controls.Label label28;
        internal PrireRel.ObdeRa.Controls.Label label29;
        internal PrireRel.ObdeRa.Controls.Label label46;
        internal PrireRel.ObdeRa.Controls.Label label16;
        internal PrireRel.ObdeRa.Controls.Panel panel37;
        internal PrireRel.ObdeRa.Controls.Label label47;
        /// <summary>
        /// The head, skin and motor arrays declared from here on are filled in fillGUI from fields
        /// tested with != null, not with IsNull.
        /// </summary>
        internal ctrlCheckBoxArray ctrlCheckBoxArrayHeadBagesteFontanelle;
        internal PrireRel.ObdeRa.Controls.Panel panel43;
        internal PrireRel.ObdeRa.Controls.Label label49;
        internal ctrlCheckBoxArray ctrlCheckBoxArrayHeadHaematom;
        internal PrireRel.ObdeRa.Controls.Panel panel42;
        internal PrireRel.ObdeRa.Controls.Label label48;
        internal ctrlCheckBoxArray ctrlCheckBoxArrayHeadKraniefurer;
        internal PrireRel.ObdeRa.Controls.Panel panel45;
        internal PrireRel.ObdeRa.Controls.Label label51;
        internal ctrlCheckBoxArray ctrlCheckBoxArrayHeadTorticollis;
        internal PrireRel.ObdeRa.Controls.Panel panel44;
        internal PrireRel.ObdeRa.Controls.Label label50;
        internal ctrlCheckBoxArray ctrlCheckBoxArrayHeadClavikelfraktur;
        internal PrireRel.ObdeRa.Controls.Panel panelTroeske;
        internal PrireRel.ObdeRa.Controls.Label label55;
        internal ctrlCheckBoxArray ctrlCheckBoxArraySkinNavelTroeske;
        internal PrireRel.ObdeRa.Controls.Panel panelHaemangiom;
        internal PrireRel.ObdeRa.Controls.Label label53;
        internal ctrlCheckBoxArray ctrlCheckBoxArraySkinNavelHaemangiom;
        internal PrireRel.ObdeRa.Controls.Panel panelGulsot;
        internal PrireRel.ObdeRa.Controls.Label label52;
        internal ctrlCheckBoxArray ctrlCheckBoxArraySkinNavelGulsot;
        internal PrireRel.ObdeRa.Controls.Panel panel51;
        internal PrireRel.ObdeRa.Controls.Label label56;
        internal ctrlCheckBoxArray ctrlCheckBoxArrayMotorSkillsTonis;
        internal PrireRel.ObdeRa.Controls.Label label57;
        internal PrireRel.ObdeRa.Controls.Panel panelSplitter04;
        /// <summary>
        /// One date picker per visitation. The constructor disables and blanks them, and fillGUI
        /// sets only the picker that matches the visitation it fills.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDateA1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDateB1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDateC1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationDateD1;
        internal PrireRel.ObdeRa.Controls.Panel panel12;
        internal PrireRel.ObdeRa.Controls.Label labelHeadControl;
        internal ctrlCheckBoxArray ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting;
        internal PrireRel.ObdeRa.Controls.Panel labelMotorSkillsMovesThingsBetweenHands;
        internal PrireRel.ObdeRa.Controls.Label label15;
        internal ctrlCheckBoxArray ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands;

        /// <summary>
        /// Both edit events use EditVisitationEventHandler. They pass only the visitation type,
        /// with no sender or event args.
        /// </summary>
        public event EditVisitationEventHandler EditVisitation;
        public event EditVisitationEventHandler VisitationSelectedForEditing;
        /// <summary>
        /// Plain EventHandler events, raised with this control as sender and a new EventArgs.
        /// </summary>
        public event EventHandler SaveVisitation;
        public event EventHandler ResetVisitation;
        /// <summary>
        /// Public field that starts as true; since it is public, code outside this class can change
        /// it.
        /// </summary>
        public bool _boolAllowVisitationEdit = true;
        /// <summary>
        /// One logger shared by all instances. It is named after the declaring type, which it finds
        /// through reflection at class load.
        /// </summary>
        private static readonly ILog log = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);

        public ctrlDevChartPage1()
        {
            // Must run first: every control touched below is created here, and using one before
            // this call would throw a NullReferenceException.
            InitializeComponent();
            this.setValidatingLabels();
            // Sets the combo height to 20 after the designer layout, so this value replaces any
            // height set there.
            this.cmbVisitationToEdit.Height = 20;
            this.buttonEdit.Click += buttonEdit_Click;
            this.cmbVisitationToEdit.SelectedIndexChanged +=cmbVisitationToEdit_SelectedIndexChanged;
            // The four entries follow the visitation order A1, B1, C1, D1, and each label combines
            // the fixed prefix with the schema text for that visitation.
            this.cmbVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextA1);
            this.cmbVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextB1);
            this.cmbVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextC1);
            this.cmbVisitationToEdit.Items.Add("Besøg " + SchemaUIHelper.SchemaTextD1);
            // Called after the combo items exist, with the whole control passed in.
            ObdeRa.Framework.SchemaUIHelper.ModifySchemaTexts(this);
            // Every change to the walking reflex array's Enabled state goes to the debug log
            // through the handler below.
            this.cbaReflexesWalking.EnabledChanged += cbaReflexesWalking_EnabledChanged;
            // Turns the date pickers off so the page shows visitation dates but does not let the
            // user change them.
            this.simpleDateTimePickerVisitationDateA1.Enabled = false;
            this.simpleDateTimePickerVisitationDateB1.Enabled = false;
            this.simpleDateTimePickerVisitationDateC1.Enabled = false;
            this.simpleDateTimePickerVisitationDateD1.Enabled = false;
            // Blanks the pickers so a visitation that fillGUI has not filled shows no date.
            this.simpleDateTimePickerVisitationDateA1.Text = "";
            this.simpleDateTimePickerVisitationDateB1.Text = "";
            this.simpleDateTimePickerVisitationDateC1.Text = "";
            this.simpleDateTimePickerVisitationDateD1.Text = "";
        }

        private void cbaReflexesWalking_EnabledChanged(object sender, EventArgs e)
        {
            // Writes the array's new Enabled value to the log at debug level only.
            log.Debug("ENAbLED CHANGE FOR WALING, NEW VALUE : " + cbaReflexesWalking.Enabled.ToString());
        }

        protected void OnEditVisitation(PrireRel.ObdeRa.Child.BM.DevelopmentSchema.enumVisitationType visitation)
        {
            // The null check means raising the event with no subscribers does nothing, instead of
            // throwing a NullReferenceException.
            if (EditVisitation != null)
                EditVisitation(visitation);
        }
        protected void OnSaveVisitation()
        {
            // Raised with this control as sender, so handlers can tell which page asked to save.
            if (SaveVisitation != null)
                SaveVisitation(this, new EventArgs());
        }
        protected void OnResetVisitation()
        {
            // Same pattern as the save event: it does nothing when nobody has subscribed.
            if (ResetVisitation != null)
                ResetVisitation(this, new EventArgs());
        }

        protected void OnVisitationSelectedForEditing(PrireRel.ObdeRa.Child.BM.DevelopmentSchema.enumVisitationType visitation)
        {
            // Raises the selection event with the chosen visitation, using the same null check as
            // the other raisers.
            if (VisitationSelectedForEditing != null)
                VisitationSelectedForEditing(visitation);
        }
        
        
        protected override void Dispose(bool disposing)
        {
            // Managed components are released only on an explicit dispose (disposing is true) and
            // only if the designer created a container.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // Always runs, so the base control releases its own resources whether disposing is
            // true or false.
            base.Dispose(disposing);
        }

        /// <summary>
        /// Fills out the GUI with the values given by the DevelopmentSchemaDataObject
        /// </summary>
        internal void fillGUI(JournalSchemaDevelopmentSchemaDataObject obj, PrireRel.ObdeRa.Child.BM.DevelopmentSchema.enumVisitationType idx)
        {
            // The enum's integer value selects the column. For example, if B1 has value 1, every
            // finding for a B1 visitation goes to item 1 of each array.
            int index = (int)idx;
            // Only the four known visitation types set a date. Any other value leaves all pickers
            // as they were, but the check boxes below are still set at that index.
            switch (idx)
            {
                case enumVisitationType.A1:
                    this.simpleDateTimePickerVisitationDateA1.DateTime = obj.VisitationDate;
                    break;
                case enumVisitationType.B1:
                    this.simpleDateTimePickerVisitationDateB1.DateTime = obj.VisitationDate;
                    break;
                case enumVisitationType.C1:
                    this.simpleDateTimePickerVisitationDateC1.DateTime = obj.VisitationDate;
                    break;
                case enumVisitationType.D1:
                    this.simpleDateTimePickerVisitationDateD1.DateTime = obj.VisitationDate;
                    break;
                    
            }
            //1st Page-------------------------
            //Reflexes
            this.cbaReflexesNormal.getCheckBoxItem(index).Checked = (!obj.NormalConditionReflexes.IsNull && obj.NormalConditionReflexes.Value);
            this.cbaReflexesSuckling.getCheckBoxItem(index).Checked = (!obj.Suckling.IsNull && obj.Suckling.Value);
            this.cbaReflexesSearching.getCheckBoxItem(index).Checked = (!obj.Searching.IsNull && obj.Searching.Value);
            this.cbaReflexesWalking.getCheckBoxItem(index).Checked = (!obj.Walking.IsNull && obj.Walking.Value);
            this.cbaReflexesCreeping.getCheckBoxItem(index).Checked = (!obj.CreepingCrawling.IsNull && obj.CreepingCrawling.Value);
            this.cbaReflexesGrasping.getCheckBoxItem(index).Checked = (!obj.Grasping.IsNull && obj.Grasping.Value);
            this.cbaReflexesMoro.getCheckBoxItem(index).Checked = (!obj.Moro.IsNull && obj.Moro.Value);
            this.cbaReflexesBabinski.getCheckBoxItem(index).Checked = (!obj.Babinski.IsNull && obj.Babinski.Value);

            //Head
            this.cbaHeadNormal.getCheckBoxItem(index).Checked = (!obj.NormalConditionsHead.IsNull && obj.NormalConditionsHead.Value);
            this.cbaHeadLargeFontanelle.getCheckBoxItem(index).Checked = (!obj.LargeFontanelle.IsNull && obj.LargeFontanelle.Value);
            // Fields like this one are tested against null rather than with IsNull. A null value
            // gives false, and Value is read only when a value is present.
            this.ctrlCheckBoxArrayHeadBagesteFontanelle.getCheckBoxItem(index).Checked = (obj.BagesteFontanelle != null && obj.BagesteFontanelle.Value);
            this.cbaHeadSymmetric.getCheckBoxItem(index).Checked = (!obj.Symmetric.IsNull && obj.Symmetric.Value);
            this.ctrlCheckBoxArrayHeadKraniefurer.getCheckBoxItem(index).Checked = (obj.Kraniefurer != null && obj.Kraniefurer.Value);
            this.cbaHeadCraniotabes.getCheckBoxItem(index).Checked = (!obj.Craniotabes.IsNull && obj.Craniotabes.Value);
            this.ctrlCheckBoxArrayHeadHaematom.getCheckBoxItem(index).Checked = (obj.Haematom != null && obj.Haematom.Value);
            this.ctrlCheckBoxArrayHeadClavikelfraktur.getCheckBoxItem(index).Checked = (obj.Clavikelfraktur != null && obj.Clavikelfraktur.Value);
            this.ctrlCheckBoxArrayHeadTorticollis.getCheckBoxItem(index).Checked = (obj.Torticollis != null && obj.Torticollis.Value);

            //Skin and Navel

            this.cbaSkinAndNavelNormal.getCheckBoxItem(index).Checked = (!obj.NormalConditionsSkinNavel.IsNull && obj.NormalConditionsSkinNavel.Value);

            this.cbaSkinNavelColours.getCheckBoxItem(index).Checked = (!obj.Colours.IsNull && obj.Colours.Value);
            // Gulsot is tested against null, like the other fields shown in the ctrlCheckBoxArray…
            // controls.
            this.ctrlCheckBoxArraySkinNavelGulsot.getCheckBoxItem(index).Checked =  (obj.Gulsot != null && obj.Gulsot.Value);

            // The field is named SkinInDiaperRegion, but its array is declared with the
            // checkBoxArray… prefix, not cba….
            this.checkBoxArraySkinNavelSkinAndDiaperRegion.getCheckBoxItem(index).Checked = (!obj.SkinInDiaperRegion.IsNull && obj.SkinInDiaperRegion.Value);
            this.ctrlCheckBoxArraySkinNavelHaemangiom.getCheckBoxItem(index).Checked = (obj.Haemangiom != null && obj.Haemangiom.Value);
            this.cbaSkinNavelNavel.getCheckBoxItem(index).Checked = (!obj.Navel.IsNull && obj.Navel.Value);
            this.ctrlCheckBoxArraySkinNavelTroeske.getCheckBoxItem(index).Checked = (obj.Troeske != null && obj.Troeske.Value);

            // Dry skin, eczema and cradle cap use IsNull checks. A stored false and a missing
            // value both end up unchecked, so the page cannot tell them apart.
            this.cbaSkinNavelDrySkin.getCheckBoxItem(index).Checked = (!obj.DrySkin.IsNull && obj.DrySkin.Value);
            this.cbaSkinNavelEczema.getCheckBoxItem(index).Checked = (!obj.Eczema.IsNull && obj.Eczema.Value);
            this.cbaSkinNavelCradleCap.getCheckBoxItem(index).Checked = (!obj.CradleCap.IsNull && obj.CradleCap.Value);

            // Start of the motor skills section; the first box is the section's "normal" item.
            this.cbaMotorSkillsNormal.getCheckBoxItem(index).Checked = (!obj.NormalConditionsMotorSkills.IsNull && obj.NormalConditionsMotorSkills.Value);
            // The Tonus value is shown in the array whose name ends in Tonis.
            this.ctrlCheckBoxArrayMotorSkillsTonis.getCheckBoxItem(index).Checked = (obj.Tonus != null && obj.Tonus.Value);
            // Head control while sitting and moving things between hands are tested against null,
            // like the other fields that use that check.
            this.ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting.getCheckBoxItem(index).Checked = (obj.HeadControlWhileSitting != null && obj.HeadControlWhileSitting.Value);
            this.ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands.getCheckBoxItem(index).Checked = (obj.MovesThingsBetweenHands != null && obj.MovesThingsBetweenHands.Value);

            // The remaining motor skill arrays all use the IsNull pattern, so each box is checked
            // only when its stored value is present and true.
            this.cbaMotorSkillsHoldHeadInPos.getCheckBoxItem(index).Checked = (!obj.HoldsHeadInMidPosition.IsNull && obj.HoldsHeadInMidPosition.Value);

            // Each assignment here pairs one cba… array with one data field, and the two names
            // differ, so changing either side means updating this mapping as well.
            this.cbaMotorSkillRaisesHeadInShoulderStomachPos.getCheckBoxItem(index).Checked = (!obj.RaisesHeadAndShouldersInStomachPosition.IsNull && obj.RaisesHeadAndShouldersInStomachPosition.Value);
            this.cbaMotorSkillRestOnStrechedArmsInStomachPos.getCheckBoxItem(index).Checked = (!obj.SupportsSelfOnStretchedArmsInStomachPosition.IsNull && obj.SupportsSelfOnStretchedArmsInStomachPosition.Value);
            this.cbaMotorSkillRollsOverFromStomachToBack.getCheckBoxItem(index).Checked = (!obj.RollsFromStomachToBack.IsNull && obj.RollsFromStomachToBack.Value);
            this.cbaMotorSkillRollsOverFromBackToStomach.getCheckBoxItem(index).Checked = (!obj.RollsFromBackToStomach.IsNull && obj.RollsFromBackToStomach.Value);
            this.cbaMotorSkillPullOneSelfbyArms.getCheckBoxItem(index).Checked = (!obj.PullsUpByArmsFromSittingPosition.IsNull && obj.PullsUpByArmsFromSittingPosition.Value);
            this.cbaMotorSkillStandOnFlatFoot.getCheckBoxItem(index).Checked = (!obj.StandsOnFlatFoot.IsNull && obj.StandsOnFlatFoot.Value);
            this.cbaMotorSkillSitsSteadilyWithoutSupport.getCheckBoxItem(index).Checked = (!obj.SitSteadilyWithoutSupport.IsNull && obj.SitSteadilyWithoutSupport.Value);
            this.cbaMotorSkillIsPreparingToCrawl.getCheckBoxItem(index).Checked = (!obj.IsPreparingToCrawl.IsNull && obj.IsPreparingToCrawl.Value);
            // Last assignment: after this, every array on the page has been set at this
            // visitation's index.
            this.cbaMotorSkillIsPreparingToStandWithSupport.getCheckBoxItem(index).Checked = (!obj.IsPreparingToStandUpWithSupport.IsNull && obj.IsPreparingToStandUpWithSupport.Value);
        }
    }
}
