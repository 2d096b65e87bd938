/*
 * Lays out one page of the infant development chart as rows of check box arrays in five groups:
 * hand-eye coordination, vision, communication, tactile sense and malformations. Each array holds
 * one check box per visit column. AllowVisitationEdit locks or unlocks a visit in three steps. It
 * sets each whole array's Enabled from that visit's dash flag and the allow value, then reruns the
 * five Normal handlers for the visit's column, then sets the Enabled of that column's individual
 * check boxes through enableCheckBoxColumn. The visit enum value is cast to int and used directly
 * as the column index, so enum order and column order have to match.
 */
using System.Windows.Forms;
using PrireRel.ObdeRa.Child.BM.DevelopmentSchema;
using PrireRel.ObdeRa.Controls;
using PrireRel.ObdeRa.Framework;
using Panel = PrireRel.ObdeRa.Controls.Panel;
using Label = PrireRel.ObdeRa.Controls.Label;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage2 : DevChartPageBase
    {
        #region constructors
        /// <summary>
        /// The controls are created by InitializeComponent, so it has to run first; the two calls
        /// after it act on the finished page.
        /// </summary>
        public ctrlDevChartPage2()
        {
            InitializeComponent();

            setValidatingLabels();
            SchemaUIHelper.ModifySchemaTexts(this);
        }
        #endregion

        #region methods
        /// <summary>
        /// Sets the Enabled flag of a single check box, the one at the visit's column, in each of
        /// the same 25 arrays that AllowVisitationEdit handles. Other columns and the array's own
        /// Enabled are left as they are. A new row array must be added here and in every case of
        /// AllowVisitationEdit, or its column will not follow the visit's edit state.
        /// </summary>
        private void enableCheckBoxColumn(enumVisitationType visType, bool enabled)
        {
            // The enum value is used directly as the position of the check box inside each array.
            // There is no lookup table, so reordering the enum moves which column is affected.
            int idx = (int)visType;
            this.cbaCommunicationBables.getCheckBoxItem(idx).Enabled = enabled;
            this.ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaCommunicationNormal.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaCommunicationSmiles.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaEyeHandConditionGrasps.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaEyeHandConditionHoldsOn.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaEyeHandConditionPinserGrasp.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaEyeHandConditionReleases.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaEyeHandConditionSeesHand.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaEyeHandCordinationNormal.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaMalformationsEars.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaMalformationsExtremities.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaMalformationsEyes.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaMalformationsGenitals.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaMalformationsNormal.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaMalformationsOralCavity.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaTaktilSansNormal.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaTaktilSansTouchComfort.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaVisionEyeContact.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaVisionFixates.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaVisionFollows180Deg.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaVisionFollows90Deg.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaVisionNormal.getCheckBoxItem(idx).Enabled = enabled;
            this.cbaVisionSquints.getCheckBoxItem(idx).Enabled = enabled;
        }
        /// <summary>
        /// Each call overwrites the Enabled of all 25 arrays, not just one column. Calling it for
        /// A1 and then for B1 leaves the arrays in the state set by the B1 call. The Normal
        /// handlers run after the array-level step and before enableCheckBoxColumn. Because
        /// enableCheckBoxColumn runs last, it makes the final write to the visit column's
        /// individual check boxes.
        /// </summary>
        public void AllowVisitationEdit(enumVisitationType visit, bool allow)
        {
            // The four cases are the same apart from which dash flag they read. Each assignment is
            // equal to flag && allow. So an array can only be enabled when its dash flag for this
            // visit is set, and allow = false disables every array.
            switch (visit)
            {

                // Worked example for A1 with allow = true: cbaVisionSquints becomes enabled if its
                // ShowADash is true and disabled if it is false. With allow = false it is disabled
                // either way.
                case enumVisitationType.A1:
                    //hand-eye coordination
                    cbaEyeHandCordinationNormal.Enabled = cbaEyeHandCordinationNormal.ShowADash ? allow : false;
                    cbaEyeHandConditionPutHandsInMouth.Enabled = cbaEyeHandConditionPutHandsInMouth.ShowADash ? allow : false;
                    cbaEyeHandConditionSeesHand.Enabled = cbaEyeHandConditionSeesHand.ShowADash ? allow : false;
                    cbaEyeHandConditionGrasps.Enabled = cbaEyeHandConditionGrasps.ShowADash ? allow : false;
                    cbaEyeHandConditionHoldsOn.Enabled = cbaEyeHandConditionHoldsOn.ShowADash ? allow : false;
                    cbaEyeHandConditionReleases.Enabled = cbaEyeHandConditionReleases.ShowADash ? allow : false;
                    cbaEyeHandConditionPinserGrasp.Enabled = cbaEyeHandConditionPinserGrasp.ShowADash ? allow : false;

                    //vision
                    cbaVisionNormal.Enabled = cbaVisionNormal.ShowADash ? allow : false;
                    cbaVisionEyeContact.Enabled = cbaVisionEyeContact.ShowADash ? allow : false;
                    cbaVisionFixates.Enabled = cbaVisionFixates.ShowADash ? allow : false;
                    cbaVisionFollows90Deg.Enabled = cbaVisionFollows90Deg.ShowADash ? allow : false;
                    cbaVisionFollows180Deg.Enabled = cbaVisionFollows180Deg.ShowADash ? allow : false;
                    cbaVisionSquints.Enabled = cbaVisionSquints.ShowADash ? allow : false;

                    //contact , et komunikation
                    cbaCommunicationNormal.Enabled = cbaCommunicationNormal.ShowADash ? allow : false;
                    cbaCommunicationSmiles.Enabled = cbaCommunicationSmiles.ShowADash ? allow : false;
                    cbaCommunicationBables.Enabled = cbaCommunicationBables.ShowADash ? allow : false;
                    ctrlCheckBoxArrayCommunicationBabblesVaried.Enabled = ctrlCheckBoxArrayCommunicationBabblesVaried.ShowADash ? allow : false;

                    //touchsans
                    cbaTaktilSansNormal.Enabled = cbaTaktilSansNormal.ShowADash ? allow : false;
                    cbaTaktilSansTouchComfort.Enabled = cbaTaktilSansTouchComfort.ShowADash ? allow : false;

                    //misdannelser
                    cbaMalformationsNormal.Enabled = cbaMalformationsNormal.ShowADash ? allow : false;
                    cbaMalformationsEars.Enabled = cbaMalformationsEars.ShowADash ? allow : false;
                    cbaMalformationsEyes.Enabled = cbaMalformationsEyes.ShowADash ? allow : false;
                    cbaMalformationsOralCavity.Enabled = cbaMalformationsOralCavity.ShowADash ? allow : false;
                    cbaMalformationsExtremities.Enabled = cbaMalformationsExtremities.ShowADash ? allow : false;
                    cbaMalformationsGenitals.Enabled = cbaMalformationsGenitals.ShowADash ? allow : false;
                    break;

                // Same 25 arrays as A1, read against ShowBDash.
                case enumVisitationType.B1:
                    //hand-eye coordination
                    cbaEyeHandCordinationNormal.Enabled = cbaEyeHandCordinationNormal.ShowBDash ? allow : false;
                    cbaEyeHandConditionPutHandsInMouth.Enabled = cbaEyeHandConditionPutHandsInMouth.ShowBDash ? allow : false;
                    cbaEyeHandConditionSeesHand.Enabled = cbaEyeHandConditionSeesHand.ShowBDash ? allow : false;
                    cbaEyeHandConditionGrasps.Enabled = cbaEyeHandConditionGrasps.ShowBDash ? allow : false;
                    cbaEyeHandConditionHoldsOn.Enabled = cbaEyeHandConditionHoldsOn.ShowBDash ? allow : false;
                    cbaEyeHandConditionReleases.Enabled = cbaEyeHandConditionReleases.ShowBDash ? allow : false;
                    cbaEyeHandConditionPinserGrasp.Enabled = cbaEyeHandConditionPinserGrasp.ShowBDash ? allow : false;

                    //vision
                    cbaVisionNormal.Enabled = cbaVisionNormal.ShowBDash ? allow : false;
                    cbaVisionEyeContact.Enabled = cbaVisionEyeContact.ShowBDash ? allow : false;
                    cbaVisionFixates.Enabled = cbaVisionFixates.ShowBDash ? allow : false;
                    cbaVisionFollows90Deg.Enabled = cbaVisionFollows90Deg.ShowBDash ? allow : false;
                    cbaVisionFollows180Deg.Enabled = cbaVisionFollows180Deg.ShowBDash ? allow : false;
                    cbaVisionSquints.Enabled = cbaVisionSquints.ShowBDash ? allow : false;

                    //contact , et komunikation
                    cbaCommunicationNormal.Enabled = cbaCommunicationNormal.ShowBDash ? allow : false;
                    cbaCommunicationSmiles.Enabled = cbaCommunicationSmiles.ShowBDash ? allow : false;
                    cbaCommunicationBables.Enabled = cbaCommunicationBables.ShowBDash ? allow : false;
                    ctrlCheckBoxArrayCommunicationBabblesVaried.Enabled = ctrlCheckBoxArrayCommunicationBabblesVaried.ShowBDash ? allow : false;

                    //touchsans
                    cbaTaktilSansNormal.Enabled = cbaTaktilSansNormal.ShowBDash ? allow : false;
                    cbaTaktilSansTouchComfort.Enabled = cbaTaktilSansTouchComfort.ShowBDash ? allow : false;

                    //misdannelser
                    cbaMalformationsNormal.Enabled = cbaMalformationsNormal.ShowBDash ? allow : false;
                    cbaMalformationsEars.Enabled = cbaMalformationsEars.ShowBDash ? allow : false;
                    cbaMalformationsEyes.Enabled = cbaMalformationsEyes.ShowBDash ? allow : false;
                    cbaMalformationsOralCavity.Enabled = cbaMalformationsOralCavity.ShowBDash ? allow : false;
                    cbaMalformationsExtremities.Enabled = cbaMalformationsExtremities.ShowBDash ? allow : false;
                    cbaMalformationsGenitals.Enabled = cbaMalformationsGenitals.ShowBDash ? allow : false;
                    break;

                // Same 25 arrays as A1, read against ShowCDash.
                case enumVisitationType.C1:
                    //hand-eye coordination
                    cbaEyeHandCordinationNormal.Enabled = cbaEyeHandCordinationNormal.ShowCDash ? allow : false;
                    cbaEyeHandConditionPutHandsInMouth.Enabled = cbaEyeHandConditionPutHandsInMouth.ShowCDash ? allow : false;
                    cbaEyeHandConditionSeesHand.Enabled = cbaEyeHandConditionSeesHand.ShowCDash ? allow : false;
                    cbaEyeHandConditionGrasps.Enabled = cbaEyeHandConditionGrasps.ShowCDash ? allow : false;
                    cbaEyeHandConditionHoldsOn.Enabled = cbaEyeHandConditionHoldsOn.ShowCDash ? allow : false;
                    cbaEyeHandConditionReleases.Enabled = cbaEyeHandConditionReleases.ShowCDash ? allow : false;
                    cbaEyeHandConditionPinserGrasp.Enabled = cbaEyeHandConditionPinserGrasp.ShowCDash ? allow : false;

                    //vision
                    cbaVisionNormal.Enabled = cbaVisionNormal.ShowCDash ? allow : false;
                    cbaVisionEyeContact.Enabled = cbaVisionEyeContact.ShowCDash ? allow : false;
                    cbaVisionFixates.Enabled = cbaVisionFixates.ShowCDash ? allow : false;
                    cbaVisionFollows90Deg.Enabled = cbaVisionFollows90Deg.ShowCDash ? allow : false;
                    cbaVisionFollows180Deg.Enabled = cbaVisionFollows180Deg.ShowCDash ? allow : false;
                    cbaVisionSquints.Enabled = cbaVisionSquints.ShowCDash ? allow : false;

                    //contact , et komunikation
                    cbaCommunicationNormal.Enabled = cbaCommunicationNormal.ShowCDash ? allow : false;
                    cbaCommunicationSmiles.Enabled = cbaCommunicationSmiles.ShowCDash ? allow : false;
                    cbaCommunicationBables.Enabled = cbaCommunicationBables.ShowCDash ? allow : false;
                    ctrlCheckBoxArrayCommunicationBabblesVaried.Enabled = ctrlCheckBoxArrayCommunicationBabblesVaried.ShowCDash ? allow : false;

                    //touchsans
                    cbaTaktilSansNormal.Enabled = cbaTaktilSansNormal.ShowCDash ? allow : false;
                    cbaTaktilSansTouchComfort.Enabled = cbaTaktilSansTouchComfort.ShowCDash ? allow : false;

                    //misdannelser
                    cbaMalformationsNormal.Enabled = cbaMalformationsNormal.ShowCDash ? allow : false;
                    cbaMalformationsEars.Enabled = cbaMalformationsEars.ShowCDash ? allow : false;
                    cbaMalformationsEyes.Enabled = cbaMalformationsEyes.ShowCDash ? allow : false;
                    cbaMalformationsOralCavity.Enabled = cbaMalformationsOralCavity.ShowCDash ? allow : false;
                    cbaMalformationsExtremities.Enabled = cbaMalformationsExtremities.ShowCDash ? allow : false;
                    cbaMalformationsGenitals.Enabled = cbaMalformationsGenitals.ShowCDash ? allow : false;
                    break;

                // Same 25 arrays as A1, read against ShowDDash.
                case enumVisitationType.D1:
                    //hand-eye coordination
                    cbaEyeHandCordinationNormal.Enabled = cbaEyeHandCordinationNormal.ShowDDash ? allow : false;
                    cbaEyeHandConditionPutHandsInMouth.Enabled = cbaEyeHandConditionPutHandsInMouth.ShowDDash ? allow : false;
                    cbaEyeHandConditionSeesHand.Enabled = cbaEyeHandConditionSeesHand.ShowDDash ? allow : false;
                    cbaEyeHandConditionGrasps.Enabled = cbaEyeHandConditionGrasps.ShowDDash ? allow : false;
                    cbaEyeHandConditionHoldsOn.Enabled = cbaEyeHandConditionHoldsOn.ShowDDash ? allow : false;
                    cbaEyeHandConditionReleases.Enabled = cbaEyeHandConditionReleases.ShowDDash ? allow : false;
                    cbaEyeHandConditionPinserGrasp.Enabled = cbaEyeHandConditionPinserGrasp.ShowDDash ? allow : false;

                    //vision
                    cbaVisionNormal.Enabled = cbaVisionNormal.ShowDDash ? allow : false;
                    cbaVisionEyeContact.Enabled = cbaVisionEyeContact.ShowDDash ? allow : false;
                    cbaVisionFixates.Enabled = cbaVisionFixates.ShowDDash ? allow : false;
                    cbaVisionFollows90Deg.Enabled = cbaVisionFollows90Deg.ShowDDash ? allow : false;
                    cbaVisionFollows180Deg.Enabled = cbaVisionFollows180Deg.ShowDDash ? allow : false;
                    cbaVisionSquints.Enabled = cbaVisionSquints.ShowDDash ? allow : false;

                    //contact , et komunikation
                    cbaCommunicationNormal.Enabled = cbaCommunicationNormal.ShowDDash ? allow : false;
                    cbaCommunicationSmiles.Enabled = cbaCommunicationSmiles.ShowDDash ? allow : false;
                    cbaCommunicationBables.Enabled = cbaCommunicationBables.ShowDDash ? allow : false;
                    ctrlCheckBoxArrayCommunicationBabblesVaried.Enabled = ctrlCheckBoxArrayCommunicationBabblesVaried.ShowDDash ? allow : false;

                    //touchsans
                    cbaTaktilSansNormal.Enabled = cbaTaktilSansNormal.ShowDDash ? allow : false;
                    cbaTaktilSansTouchComfort.Enabled = cbaTaktilSansTouchComfort.ShowDDash ? allow : false;

                    //misdannelser
                    cbaMalformationsNormal.Enabled = cbaMalformationsNormal.ShowDDash ? allow : false;
                    cbaMalformationsEars.Enabled = cbaMalformationsEars.ShowDDash ? allow : false;
                    cbaMalformationsEyes.Enabled = cbaMalformationsEyes.ShowDDash ? allow : false;
                    cbaMalformationsOralCavity.Enabled = cbaMalformationsOralCavity.ShowDDash ? allow : false;
                    cbaMalformationsExtremities.Enabled = cbaMalformationsExtremities.ShowDDash ? allow : false;
                    cbaMalformationsGenitals.Enabled = cbaMalformationsGenitals.ShowDDash ? allow : false;
                    break;
                // Any other visit value leaves the array-level Enabled flags unchanged. The Normal
                // handlers and enableCheckBoxColumn below still run with that value cast to an
                // index.
                default:
                    break;
            }
            //reset enabling of "Normal" 
            ArrayEventArgs arg = new ArrayEventArgs();
            // The event argument is built by hand, not raised by a control. ElementIndex gives the
            // handlers the column of the visit being changed.
            arg.ElementIndex = (int)visit;
            // Each Normal handler is called directly with its own array as sender, as if that
            // array's check box in this column had just changed. This makes whatever the handler
            // derives from the Normal state run again against the enabling set above.
            cbaEyeHandCordinationNormal_ArrayCheckedChange(this.cbaEyeHandCordinationNormal, arg);
            cbaVisionNormal_ArrayCheckedChange(this.cbaVisionNormal, arg);
            cbaCommunicationNormal_ArrayCheckedChange(this.cbaCommunicationNormal, arg);
            cbaTaktilSansNormal_ArrayCheckedChange(this.cbaTaktilSansNormal, arg);
            cbaMalformationsNormal_ArrayCheckedChange(this.cbaMalformationsNormal, arg);
            // Runs after the Normal handlers. It writes allow onto this column's individual check
            // boxes in all 25 arrays, whatever the handlers set on those items.
            this.enableCheckBoxColumn(visit, allow);

        }
        #endregion


        #region Control Declarations

        /// <summary>
        /// Layout panels and caption labels that hold the rows of the chart. They are created and
        /// placed by InitializeComponent; the methods in this file do not read or change them.
        /// </summary>
        internal Panel panelEyeHandCordination;
        internal Panel panel39;
        internal Panel panel67;
        internal Label label30;
        internal Panel panel73;
        internal Label label31;
        internal Panel panel78;
        internal Label label32;
        internal Panel panel83;
        internal Label labelEyeHandConditionGrasps;
        internal Panel panel88;
        internal Label label34;
        internal Panel panel93;
        internal Label label35;
        internal Panel panel45;
        internal Label label27;
        internal Panel panelVision;
        internal Panel panel47;
        internal Panel panel54;
        internal Label label11;
        internal Panel panel59;
        internal Label label12;
        internal Panel panel64;
        internal Label label13;
        internal Panel panel99;
        internal Label label23;
        internal Panel panel104;
        internal Label label24;
        internal Panel panel109;
        internal Label label28;
        internal Panel panelCommunication;
        internal Panel panel2;
        internal Panel labelCommunicationBables;
        internal Label label4;
        internal Panel panel23;
        internal Label label5;
        internal Panel panel28;
        internal Label label7;
        internal Panel panelTaktilSans;
        internal Panel panel3;
        internal Label label36;
        internal Panel panel112;
        internal Label label38;
        internal Panel panelMalformations;
        internal Panel panel4;
        internal Panel panel5;
        internal Label label1;
        internal Panel panel10;
        internal Label label2;
        internal Panel panel40;
        internal Label label10;
        internal Panel panel46;
        internal Label label29;
        internal Label label39;
        internal Panel panel119;
        internal Label label41;
        internal Panel panel19;
        internal Panel panel114;

        /// <summary>
        /// Finding rows, one array per row. Each one is enabled per visit through the dash flags in
        /// AllowVisitationEdit and per column through enableCheckBoxColumn.
        /// </summary>
        internal ctrlCheckBoxArray cbaEyeHandConditionPutHandsInMouth;
        internal ctrlCheckBoxArray cbaEyeHandConditionSeesHand;
        internal ctrlCheckBoxArray cbaEyeHandConditionGrasps;
        internal ctrlCheckBoxArray cbaEyeHandConditionHoldsOn;
        internal ctrlCheckBoxArray cbaEyeHandConditionReleases;
        internal ctrlCheckBoxArray cbaEyeHandConditionPinserGrasp;

        internal ctrlCheckBoxArray cbaVisionEyeContact;
        internal ctrlCheckBoxArray cbaVisionFixates;
        internal ctrlCheckBoxArray cbaVisionFollows90Deg;
        internal ctrlCheckBoxArray cbaVisionFollows180Deg;
        internal ctrlCheckBoxArray cbaVisionSquints;

        internal ctrlCheckBoxArray cbaCommunicationSmiles;
        internal ctrlCheckBoxArray cbaCommunicationBables;

        internal ctrlCheckBoxArray cbaTaktilSansTouchComfort;

        internal ctrlCheckBoxArray cbaMalformationsEars;
        internal ctrlCheckBoxArray cbaMalformationsEyes;
        internal ctrlCheckBoxArray cbaMalformationsOralCavity;
        internal ctrlCheckBoxArray cbaMalformationsExtremities;
        internal ctrlCheckBoxArray cbaMalformationsGenitals;

        /// <summary>
        /// The five Normal arrays, one per group. Besides being enabled like the other rows, each
        /// has an ArrayCheckedChange handler that AllowVisitationEdit calls directly after changing
        /// a visit.
        /// </summary>
        internal ctrlCheckBoxArray cbaEyeHandCordinationNormal;
        internal ctrlCheckBoxArray cbaVisionNormal;
        internal ctrlCheckBoxArray cbaCommunicationNormal;
        internal ctrlCheckBoxArray cbaTaktilSansNormal;
        internal ctrlCheckBoxArray cbaMalformationsNormal;
        internal Panel panel7;
        internal Panel panel8;
        internal Panel panel9;
        internal Panel panel11;
        internal Panel panel12;
        /// <summary>
        /// Five private labels, one per group, that the constructor passes to setValidatingLabels
        /// before the schema texts are applied.
        /// </summary>
        private Label validatingHandEyeCoordinationLabel;
        private Label validatingSightLabel;
        private Label validatingCommunicationLabel;
        private Label validatingTactileSenseLabel;
        private Label validatingMalformLabel;
        /// <summary>
        /// Error provider declared with the page's controls; none of the methods in this file use
        /// it directly.
        /// </summary>
        private ErrorProvider devChartErrorProvider;
        internal Label label8;
        internal Label label18;
        internal Label label21;
        internal Label label9;
        internal Label label14;
        internal Label label15;
        internal Label label26;
        internal Label label6;
        internal Label label16;
        internal Label label17;
        internal Label label19;
        internal Label label20;
        internal Label label22;
        internal Label label25;
        internal Label label43;
        internal Label label44;
        internal Panel panel6;
        /// <summary>
        /// Communication row whose name does not use the cba prefix. It is still one of the 25
        /// arrays in both AllowVisitationEdit and enableCheckBoxColumn, so a search by prefix will
        /// miss it.
        /// </summary>
        internal ctrlCheckBoxArray ctrlCheckBoxArrayCommunicationBabblesVaried;
        internal Label labelCommunicationBabblesVaried;

        #endregion

        /// <summary>
        /// Component container for the page. It starts as null and is not assigned anywhere in the
        /// methods of this file.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
    }
}
