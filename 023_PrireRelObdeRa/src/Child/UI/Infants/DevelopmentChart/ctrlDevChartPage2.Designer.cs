using System.Windows.Forms;

namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage2 : DevChartPageBase
    {
        /// <summary>
        /// Fill inn in the DataObj
        /// </summary>
        internal BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject fillDataObj(BM.DevelopmentSchema.JournalSchemaDevelopmentSchemaDataObject obj, BM.DevelopmentSchema.enumVisitationType idx)
        {
            int index = (int)idx;

            obj.NormalConditionsEyeHandCoordination = ((CheckBox)cbaEyeHandCordinationNormal.getCheckBoxItem(index)).Checked;
            obj.SeesHand = ((CheckBox)cbaEyeHandConditionSeesHand.getCheckBoxItem(index)).Checked;
            obj.PutsHandInMouth = ((CheckBox)cbaEyeHandConditionPutHandsInMouth.getCheckBoxItem(index)).Checked;
            obj.Grasps = ((CheckBox)cbaEyeHandConditionGrasps.getCheckBoxItem(index)).Checked;
            obj.HoldsOn = ((CheckBox)cbaEyeHandConditionHoldsOn.getCheckBoxItem(index)).Checked;
            obj.Releases = ((CheckBox)cbaEyeHandConditionReleases.getCheckBoxItem(index)).Checked;
            obj.PincerGrip = ((CheckBox)cbaEyeHandConditionPinserGrasp.getCheckBoxItem(index)).Checked;

            obj.NormalConditionsVision = ((CheckBox)cbaVisionNormal.getCheckBoxItem(index)).Checked;
            obj.EyeContact = ((CheckBox)cbaVisionEyeContact.getCheckBoxItem(index)).Checked;
            obj.Fixates = ((CheckBox)cbaVisionFixates.getCheckBoxItem(index)).Checked;
            obj.Follows90Degree = ((CheckBox)cbaVisionFollows90Deg.getCheckBoxItem(index)).Checked;
            obj.Follows180Degree = ((CheckBox)cbaVisionFollows180Deg.getCheckBoxItem(index)).Checked;
            obj.Squints = ((CheckBox)cbaVisionSquints.getCheckBoxItem(index)).Checked;

            obj.NormalConditionsCommunication = ((CheckBox)cbaCommunicationNormal.getCheckBoxItem(index)).Checked;
            obj.Smiles = ((CheckBox)cbaCommunicationSmiles.getCheckBoxItem(index)).Checked;
            obj.Babbles = ((CheckBox)cbaCommunicationBables.getCheckBoxItem(index)).Checked;
            obj.BabblesVaried = ((CheckBox)ctrlCheckBoxArrayCommunicationBabblesVaried.getCheckBoxItem(index)).Checked;

            obj.NormalConditionsTactileSense = ((CheckBox)cbaTaktilSansNormal.getCheckBoxItem(index)).Checked;
            obj.TouchIsComfort = ((CheckBox)cbaTaktilSansTouchComfort.getCheckBoxItem(index)).Checked;

            obj.NormalConditionsMalformations = ((CheckBox)cbaMalformationsNormal.getCheckBoxItem(index)).Checked;
            obj.Ears = ((CheckBox)cbaMalformationsEars.getCheckBoxItem(index)).Checked;
            obj.Eyes = ((CheckBox)cbaMalformationsEyes.getCheckBoxItem(index)).Checked;
            obj.OralCavity = ((CheckBox)cbaMalformationsOralCavity.getCheckBoxItem(index)).Checked;
            obj.Extremities = ((CheckBox)cbaMalformationsExtremities.getCheckBoxItem(index)).Checked;
            obj.Genitals = ((CheckBox)cbaMalformationsGenitals.getCheckBoxItem(index)).Checked;

            return obj;
        }

        #region Component Designer generated code
        /// <summary>
        /// Creates and lays out the page's controls and hooks each section's normal array to its
        /// checked-change handler.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panelEyeHandCordination = new PrireRel.ObdeRa.Controls.Panel();
            this.panel39 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel67 = new PrireRel.ObdeRa.Controls.Panel();
            this.label30 = new PrireRel.ObdeRa.Controls.Label();
            this.panel73 = new PrireRel.ObdeRa.Controls.Panel();
            this.label31 = new PrireRel.ObdeRa.Controls.Label();
            this.panel78 = new PrireRel.ObdeRa.Controls.Panel();
            this.label32 = new PrireRel.ObdeRa.Controls.Label();
            this.panel83 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelEyeHandConditionGrasps = new PrireRel.ObdeRa.Controls.Label();
            this.panel88 = new PrireRel.ObdeRa.Controls.Panel();
            this.label34 = new PrireRel.ObdeRa.Controls.Label();
            this.panel93 = new PrireRel.ObdeRa.Controls.Panel();
            this.label35 = new PrireRel.ObdeRa.Controls.Label();
            this.panel45 = new PrireRel.ObdeRa.Controls.Panel();
            this.label27 = new PrireRel.ObdeRa.Controls.Label();
            this.panelVision = new PrireRel.ObdeRa.Controls.Panel();
            this.panel47 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel54 = new PrireRel.ObdeRa.Controls.Panel();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.panel59 = new PrireRel.ObdeRa.Controls.Panel();
            this.label12 = new PrireRel.ObdeRa.Controls.Label();
            this.panel64 = new PrireRel.ObdeRa.Controls.Panel();
            this.label13 = new PrireRel.ObdeRa.Controls.Label();
            this.panel99 = new PrireRel.ObdeRa.Controls.Panel();
            this.label23 = new PrireRel.ObdeRa.Controls.Label();
            this.panel104 = new PrireRel.ObdeRa.Controls.Panel();
            this.label24 = new PrireRel.ObdeRa.Controls.Label();
            this.panel109 = new PrireRel.ObdeRa.Controls.Panel();
            this.label28 = new PrireRel.ObdeRa.Controls.Label();
            this.panelCommunication = new PrireRel.ObdeRa.Controls.Panel();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCommunicationBables = new PrireRel.ObdeRa.Controls.Panel();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.label7 = new PrireRel.ObdeRa.Controls.Label();
            this.panelTaktilSans = new PrireRel.ObdeRa.Controls.Panel();
            this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
            this.label36 = new PrireRel.ObdeRa.Controls.Label();
            this.panel112 = new PrireRel.ObdeRa.Controls.Panel();
            this.label38 = new PrireRel.ObdeRa.Controls.Label();
            this.panelMalformations = new PrireRel.ObdeRa.Controls.Panel();
            this.panel4 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.label29 = new PrireRel.ObdeRa.Controls.Label();
            this.label39 = new PrireRel.ObdeRa.Controls.Label();
            this.label41 = new PrireRel.ObdeRa.Controls.Label();
            this.cbaEyeHandConditionPutHandsInMouth = new ctrlCheckBoxArray();
            this.cbaEyeHandConditionSeesHand = new ctrlCheckBoxArray();
            this.cbaEyeHandConditionGrasps = new ctrlCheckBoxArray();
            this.cbaEyeHandConditionHoldsOn = new ctrlCheckBoxArray();
            this.cbaEyeHandConditionReleases = new ctrlCheckBoxArray();
            this.cbaEyeHandConditionPinserGrasp = new ctrlCheckBoxArray();
            this.cbaVisionEyeContact = new ctrlCheckBoxArray();
            this.cbaVisionFixates = new ctrlCheckBoxArray();
            this.cbaVisionFollows90Deg = new ctrlCheckBoxArray();
            this.cbaVisionFollows180Deg = new ctrlCheckBoxArray();
            this.cbaVisionSquints = new ctrlCheckBoxArray();
            this.cbaCommunicationSmiles = new ctrlCheckBoxArray();
            this.cbaCommunicationBables = new ctrlCheckBoxArray();
            this.cbaTaktilSansTouchComfort = new ctrlCheckBoxArray();
            this.cbaMalformationsEars = new ctrlCheckBoxArray();
            this.cbaMalformationsEyes = new ctrlCheckBoxArray();
            this.cbaMalformationsOralCavity = new ctrlCheckBoxArray();
            this.cbaMalformationsExtremities = new ctrlCheckBoxArray();
            this.cbaMalformationsGenitals = new ctrlCheckBoxArray();
            this.cbaEyeHandCordinationNormal = new ctrlCheckBoxArray();
            this.cbaVisionNormal = new ctrlCheckBoxArray();
            this.cbaCommunicationNormal = new ctrlCheckBoxArray();
            this.cbaTaktilSansNormal = new ctrlCheckBoxArray();
            this.cbaMalformationsNormal = new ctrlCheckBoxArray();
            this.validatingHandEyeCoordinationLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingSightLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingCommunicationLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingTactileSenseLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingMalformLabel = new PrireRel.ObdeRa.Controls.Label();
            this.devChartErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.label8 = new PrireRel.ObdeRa.Controls.Label();
            this.label18 = new PrireRel.ObdeRa.Controls.Label();
            this.label21 = new PrireRel.ObdeRa.Controls.Label();
            this.label9 = new PrireRel.ObdeRa.Controls.Label();
            this.label14 = new PrireRel.ObdeRa.Controls.Label();
            this.label15 = new PrireRel.ObdeRa.Controls.Label();
            this.label26 = new PrireRel.ObdeRa.Controls.Label();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.label16 = new PrireRel.ObdeRa.Controls.Label();
            this.panel6 = new PrireRel.ObdeRa.Controls.Panel();
            this.ctrlCheckBoxArrayCommunicationBabblesVaried = new ctrlCheckBoxArray();
            this.labelCommunicationBabblesVaried = new PrireRel.ObdeRa.Controls.Label();
            this.panelEyeHandCordination.SuspendLayout();
            this.panel39.SuspendLayout();
            this.panel67.SuspendLayout();
            this.panel73.SuspendLayout();
            this.panel78.SuspendLayout();
            this.panel83.SuspendLayout();
            this.panel88.SuspendLayout();
            this.panel93.SuspendLayout();
            this.panel45.SuspendLayout();
            this.panelVision.SuspendLayout();
            this.panel47.SuspendLayout();
            this.panel54.SuspendLayout();
            this.panel59.SuspendLayout();
            this.panel64.SuspendLayout();
            this.panel99.SuspendLayout();
            this.panel104.SuspendLayout();
            this.panel109.SuspendLayout();
            this.panelCommunication.SuspendLayout();
            this.panel2.SuspendLayout();
            this.labelCommunicationBables.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panelTaktilSans.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel112.SuspendLayout();
            this.panelMalformations.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel6.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelEyeHandCordination
            // 
            this.panelEyeHandCordination.Controls.Add(this.label30);
            this.panelEyeHandCordination.Controls.Add(this.label31);
            this.panelEyeHandCordination.Controls.Add(this.label32);
            this.panelEyeHandCordination.Controls.Add(this.label34);
            this.panelEyeHandCordination.Controls.Add(this.label35);
            this.panelEyeHandCordination.Controls.Add(this.validatingHandEyeCoordinationLabel);
            this.panelEyeHandCordination.Controls.Add(this.panel39);
            this.panelEyeHandCordination.Controls.Add(this.panel67);
            this.panelEyeHandCordination.Controls.Add(this.panel73);
            this.panelEyeHandCordination.Controls.Add(this.panel78);
            this.panelEyeHandCordination.Controls.Add(this.panel83);
            this.panelEyeHandCordination.Controls.Add(this.panel88);
            this.panelEyeHandCordination.Controls.Add(this.panel93);
            this.panelEyeHandCordination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelEyeHandCordination.Location = new System.Drawing.Point(0, 0);
            this.panelEyeHandCordination.Name = "panelEyeHandCordination";
            this.panelEyeHandCordination.Size = new System.Drawing.Size(664, 194);
            // 
            // panel39
            // 
            this.panel39.Controls.Add(this.label27);
            this.panel39.Controls.Add(this.cbaEyeHandCordinationNormal);
            this.panel39.Location = new System.Drawing.Point(0, 24);
            this.panel39.Name = "panel39";
            this.panel39.Size = new System.Drawing.Size(662, 24);
            // 
            // panel67
            // 
            this.panel67.Controls.Add(this.label11);
            this.panel67.Controls.Add(this.cbaEyeHandConditionPutHandsInMouth);
            this.panel67.Location = new System.Drawing.Point(0, 48);
            this.panel67.Name = "panel67";
            this.panel67.Size = new System.Drawing.Size(662, 24);
            // 
            // label30
            // 
            this.label30.Location = new System.Drawing.Point(8, 0);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(360, 24);
            this.label30.Text = "Øje-hånd koordination";
            this.label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label30.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // panel73
            // 
            this.panel73.Controls.Add(this.label12);
            this.panel73.Controls.Add(this.cbaEyeHandConditionSeesHand);
            this.panel73.Location = new System.Drawing.Point(0, 72);
            this.panel73.Name = "panel73";
            this.panel73.Size = new System.Drawing.Size(662, 24);
            // 
            // label31
            // 
            this.label31.Location = new System.Drawing.Point(380, 0);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(64, 24);
            this.label31.Text = "A¹";
            this.label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel78
            // 
            this.panel78.Controls.Add(this.labelEyeHandConditionGrasps);
            this.panel78.Controls.Add(this.cbaEyeHandConditionGrasps);
            this.panel78.Location = new System.Drawing.Point(0, 96);
            this.panel78.Name = "panel78";
            this.panel78.Size = new System.Drawing.Size(662, 24);
            // 
            // label32
            // 
            this.label32.Location = new System.Drawing.Point(444, 0);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(64, 24);
            this.label32.Text = "B¹";
            this.label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel83
            // 
            this.panel83.Controls.Add(this.label13);
            this.panel83.Controls.Add(this.cbaEyeHandConditionHoldsOn);
            this.panel83.Location = new System.Drawing.Point(0, 120);
            this.panel83.Name = "panel83";
            this.panel83.Size = new System.Drawing.Size(662, 24);
            // 
            // labelEyeHandConditionGrasps
            // 
            this.labelEyeHandConditionGrasps.Location = new System.Drawing.Point(8, 0);
            this.labelEyeHandConditionGrasps.Name = "labelEyeHandConditionGrasps";
            this.labelEyeHandConditionGrasps.Size = new System.Drawing.Size(360, 24);
            this.labelEyeHandConditionGrasps.Text = "Griber efter ting";
            this.labelEyeHandConditionGrasps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel88
            // 
            this.panel88.Controls.Add(this.label23);
            this.panel88.Controls.Add(this.cbaEyeHandConditionReleases);
            this.panel88.Location = new System.Drawing.Point(0, 144);
            this.panel88.Name = "panel88";
            this.panel88.Size = new System.Drawing.Size(662, 24);
            // 
            // label34
            // 
            this.label34.Location = new System.Drawing.Point(508, 0);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(64, 24);
            this.label34.Text = "C¹";
            this.label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel93
            // 
            this.panel93.Controls.Add(this.label24);
            this.panel93.Controls.Add(this.cbaEyeHandConditionPinserGrasp);
            this.panel93.Location = new System.Drawing.Point(0, 168);
            this.panel93.Name = "panel93";
            this.panel93.Size = new System.Drawing.Size(662, 24);
            // 
            // label35
            // 
            this.label35.Location = new System.Drawing.Point(572, 0);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(64, 24);
            this.label35.Text = "D¹";
            this.label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel45
            // 
            this.panel45.Controls.Add(this.label4);
            this.panel45.Controls.Add(this.cbaVisionNormal);
            this.panel45.Location = new System.Drawing.Point(0, 24);
            this.panel45.Name = "panel45";
            this.panel45.Size = new System.Drawing.Size(662, 24);
            // 
            // label27
            // 
            this.label27.Location = new System.Drawing.Point(8, 0);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(360, 24);
            this.label27.Text = "Normale forhold";
            this.label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelVision
            // 
            this.panelVision.Controls.Add(this.label28);
            this.panelVision.Controls.Add(this.validatingSightLabel);
            this.panelVision.Controls.Add(this.panel45);
            this.panelVision.Controls.Add(this.panel47);
            this.panelVision.Controls.Add(this.panel54);
            this.panelVision.Controls.Add(this.panel59);
            this.panelVision.Controls.Add(this.panel64);
            this.panelVision.Controls.Add(this.panel99);
            this.panelVision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelVision.Location = new System.Drawing.Point(0, 194);
            this.panelVision.Name = "panelVision";
            this.panelVision.Size = new System.Drawing.Size(664, 170);
            // 
            // panel47
            // 
            this.panel47.Controls.Add(this.label5);
            this.panel47.Controls.Add(this.cbaVisionEyeContact);
            this.panel47.Location = new System.Drawing.Point(0, 48);
            this.panel47.Name = "panel47";
            this.panel47.Size = new System.Drawing.Size(662, 24);
            // 
            // panel54
            // 
            this.panel54.Controls.Add(this.label7);
            this.panel54.Controls.Add(this.cbaVisionFixates);
            this.panel54.Location = new System.Drawing.Point(0, 72);
            this.panel54.Name = "panel54";
            this.panel54.Size = new System.Drawing.Size(662, 24);
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(8, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(360, 24);
            this.label11.Text = "Putter hånden i munden";
            this.label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel59
            // 
            this.panel59.Controls.Add(this.label36);
            this.panel59.Controls.Add(this.cbaVisionFollows90Deg);
            this.panel59.Location = new System.Drawing.Point(0, 96);
            this.panel59.Name = "panel59";
            this.panel59.Size = new System.Drawing.Size(662, 24);
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(8, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(360, 24);
            this.label12.Text = "Ser hånden";
            this.label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel64
            // 
            this.panel64.Controls.Add(this.label38);
            this.panel64.Controls.Add(this.cbaVisionFollows180Deg);
            this.panel64.Location = new System.Drawing.Point(0, 120);
            this.panel64.Name = "panel64";
            this.panel64.Size = new System.Drawing.Size(662, 24);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(8, 0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(360, 24);
            this.label13.Text = "Holder fast";
            this.label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel99
            // 
            this.panel99.Controls.Add(this.label1);
            this.panel99.Controls.Add(this.cbaVisionSquints);
            this.panel99.Location = new System.Drawing.Point(0, 144);
            this.panel99.Name = "panel99";
            this.panel99.Size = new System.Drawing.Size(662, 24);
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(8, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(360, 24);
            this.label23.Text = "Slipper";
            this.label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel104
            // 
            this.panel104.Controls.Add(this.label10);
            this.panel104.Controls.Add(this.cbaCommunicationNormal);
            this.panel104.Location = new System.Drawing.Point(0, 24);
            this.panel104.Name = "panel104";
            this.panel104.Size = new System.Drawing.Size(662, 24);
            // 
            // label24
            // 
            this.label24.Location = new System.Drawing.Point(8, 0);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(360, 24);
            this.label24.Text = "Pincetgreb";
            this.label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel109
            // 
            this.panel109.Controls.Add(this.label29);
            this.panel109.Controls.Add(this.cbaCommunicationSmiles);
            this.panel109.Location = new System.Drawing.Point(0, 48);
            this.panel109.Name = "panel109";
            this.panel109.Size = new System.Drawing.Size(662, 24);
            // 
            // label28
            // 
            this.label28.Location = new System.Drawing.Point(8, 0);
            this.label28.Name = "label28";
            this.label28.Size = new System.Drawing.Size(360, 24);
            this.label28.Text = "Syn";
            this.label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label28.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // panelCommunication
            // 
            this.panelCommunication.Controls.Add(this.label2);
            this.panelCommunication.Controls.Add(this.validatingCommunicationLabel);
            this.panelCommunication.Controls.Add(this.panel104);
            this.panelCommunication.Controls.Add(this.panel109);
            this.panelCommunication.Controls.Add(this.labelCommunicationBables);
            this.panelCommunication.Controls.Add(this.panel6);
            this.panelCommunication.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelCommunication.Location = new System.Drawing.Point(0, 364);
            this.panelCommunication.Name = "panelCommunication";
            this.panelCommunication.Size = new System.Drawing.Size(664, 122);
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.label8);
            this.panel2.Controls.Add(this.cbaTaktilSansNormal);
            this.panel2.Location = new System.Drawing.Point(0, 24);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(662, 24);
            // 
            // labelCommunicationBables
            // 
            this.labelCommunicationBables.Controls.Add(this.label39);
            this.labelCommunicationBables.Controls.Add(this.cbaCommunicationBables);
            this.labelCommunicationBables.Location = new System.Drawing.Point(0, 72);
            this.labelCommunicationBables.Name = "labelCommunicationBables";
            this.labelCommunicationBables.Size = new System.Drawing.Size(662, 24);
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(360, 24);
            this.label4.Text = "Normale forhold";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel23
            // 
            this.panel23.Controls.Add(this.label18);
            this.panel23.Controls.Add(this.cbaTaktilSansTouchComfort);
            this.panel23.Location = new System.Drawing.Point(0, 48);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(662, 24);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(360, 24);
            this.label5.Text = "Øjenkontakt";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel28
            // 
            this.panel28.Controls.Add(this.label9);
            this.panel28.Controls.Add(this.cbaMalformationsNormal);
            this.panel28.Location = new System.Drawing.Point(0, 24);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(662, 24);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(8, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(360, 24);
            this.label7.Text = "Fikserer";
            this.label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelTaktilSans
            // 
            this.panelTaktilSans.Controls.Add(this.label41);
            this.panelTaktilSans.Controls.Add(this.validatingTactileSenseLabel);
            this.panelTaktilSans.Controls.Add(this.panel2);
            this.panelTaktilSans.Controls.Add(this.panel23);
            this.panelTaktilSans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTaktilSans.Location = new System.Drawing.Point(0, 486);
            this.panelTaktilSans.Name = "panelTaktilSans";
            this.panelTaktilSans.Size = new System.Drawing.Size(664, 74);
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.label14);
            this.panel3.Controls.Add(this.cbaMalformationsEars);
            this.panel3.Location = new System.Drawing.Point(0, 48);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(662, 24);
            // 
            // label36
            // 
            this.label36.Location = new System.Drawing.Point(8, 0);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(360, 24);
            this.label36.Text = "Følger 90º";
            this.label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel112
            // 
            this.panel112.Controls.Add(this.label15);
            this.panel112.Controls.Add(this.cbaMalformationsEyes);
            this.panel112.Location = new System.Drawing.Point(0, 72);
            this.panel112.Name = "panel112";
            this.panel112.Size = new System.Drawing.Size(662, 24);
            // 
            // label38
            // 
            this.label38.Location = new System.Drawing.Point(8, 0);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(360, 24);
            this.label38.Text = "Følger 180º";
            this.label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelMalformations
            // 
            this.panelMalformations.Controls.Add(this.label21);
            this.panelMalformations.Controls.Add(this.validatingMalformLabel);
            this.panelMalformations.Controls.Add(this.panel28);
            this.panelMalformations.Controls.Add(this.panel3);
            this.panelMalformations.Controls.Add(this.panel112);
            this.panelMalformations.Controls.Add(this.panel4);
            this.panelMalformations.Controls.Add(this.panel5);
            this.panelMalformations.Controls.Add(this.panel10);
            this.panelMalformations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMalformations.Location = new System.Drawing.Point(0, 560);
            this.panelMalformations.Name = "panelMalformations";
            this.panelMalformations.Size = new System.Drawing.Size(664, 170);
            // 
            // panel4
            // 
            this.panel4.Controls.Add(this.label26);
            this.panel4.Controls.Add(this.cbaMalformationsOralCavity);
            this.panel4.Location = new System.Drawing.Point(0, 96);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(662, 24);
            // 
            // panel5
            // 
            this.panel5.Controls.Add(this.label6);
            this.panel5.Controls.Add(this.cbaMalformationsExtremities);
            this.panel5.Location = new System.Drawing.Point(0, 120);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(662, 24);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(360, 24);
            this.label1.Text = "Skeler";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel10
            // 
            this.panel10.Controls.Add(this.label16);
            this.panel10.Controls.Add(this.cbaMalformationsGenitals);
            this.panel10.Location = new System.Drawing.Point(0, 144);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(662, 24);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(360, 24);
            this.label2.Text = "Kommunikation";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(8, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(360, 24);
            this.label10.Text = "Normale forhold";
            this.label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label29
            // 
            this.label29.Location = new System.Drawing.Point(8, 0);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(360, 24);
            this.label29.Text = "Smiler";
            this.label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label39
            // 
            this.label39.Location = new System.Drawing.Point(8, 0);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(360, 24);
            this.label39.Text = "Pludrer";
            this.label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label41
            // 
            this.label41.Location = new System.Drawing.Point(8, 0);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(360, 24);
            this.label41.Text = "Taktil sans";
            this.label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label41.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // cbaEyeHandConditionPutHandsInMouth
            // 
            this.cbaEyeHandConditionPutHandsInMouth.Location = new System.Drawing.Point(380, 0);
            this.cbaEyeHandConditionPutHandsInMouth.Name = "cbaEyeHandConditionPutHandsInMouth";
            this.cbaEyeHandConditionPutHandsInMouth.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaEyeHandConditionSeesHand
            // 
            this.cbaEyeHandConditionSeesHand.Location = new System.Drawing.Point(380, 0);
            this.cbaEyeHandConditionSeesHand.Name = "cbaEyeHandConditionSeesHand";
            this.cbaEyeHandConditionSeesHand.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaEyeHandConditionGrasps
            // 
            this.cbaEyeHandConditionGrasps.Location = new System.Drawing.Point(380, 0);
            this.cbaEyeHandConditionGrasps.Name = "cbaEyeHandConditionGrasps";
            this.cbaEyeHandConditionGrasps.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaEyeHandConditionHoldsOn
            // 
            this.cbaEyeHandConditionHoldsOn.Location = new System.Drawing.Point(380, 0);
            this.cbaEyeHandConditionHoldsOn.Name = "cbaEyeHandConditionHoldsOn";
            this.cbaEyeHandConditionHoldsOn.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaEyeHandConditionReleases
            // 
            this.cbaEyeHandConditionReleases.Location = new System.Drawing.Point(380, 0);
            this.cbaEyeHandConditionReleases.Name = "cbaEyeHandConditionReleases";
            this.cbaEyeHandConditionReleases.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaEyeHandConditionPinserGrasp
            // 
            this.cbaEyeHandConditionPinserGrasp.Location = new System.Drawing.Point(380, 0);
            this.cbaEyeHandConditionPinserGrasp.Name = "cbaEyeHandConditionPinserGrasp";
            this.cbaEyeHandConditionPinserGrasp.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaVisionEyeContact
            // 
            this.cbaVisionEyeContact.Location = new System.Drawing.Point(380, 0);
            this.cbaVisionEyeContact.Name = "cbaVisionEyeContact";
            this.cbaVisionEyeContact.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaVisionFixates
            // 
            this.cbaVisionFixates.Location = new System.Drawing.Point(380, 0);
            this.cbaVisionFixates.Name = "cbaVisionFixates";
            this.cbaVisionFixates.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaVisionFollows90Deg
            // 
            this.cbaVisionFollows90Deg.Location = new System.Drawing.Point(380, 0);
            this.cbaVisionFollows90Deg.Name = "cbaVisionFollows90Deg";
            this.cbaVisionFollows90Deg.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaVisionFollows180Deg
            // 
            this.cbaVisionFollows180Deg.Location = new System.Drawing.Point(380, 0);
            this.cbaVisionFollows180Deg.Name = "cbaVisionFollows180Deg";
            this.cbaVisionFollows180Deg.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaVisionSquints
            // 
            this.cbaVisionSquints.Location = new System.Drawing.Point(380, 0);
            this.cbaVisionSquints.Name = "cbaVisionSquints";
            this.cbaVisionSquints.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaCommunicationSmiles
            // 
            this.cbaCommunicationSmiles.Location = new System.Drawing.Point(380, 0);
            this.cbaCommunicationSmiles.Name = "cbaCommunicationSmiles";
            this.cbaCommunicationSmiles.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaCommunicationBables
            // 
            this.cbaCommunicationBables.Location = new System.Drawing.Point(380, 0);
            this.cbaCommunicationBables.Name = "cbaCommunicationBables";
            this.cbaCommunicationBables.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaTaktilSansTouchComfort
            // 
            this.cbaTaktilSansTouchComfort.Location = new System.Drawing.Point(380, 0);
            this.cbaTaktilSansTouchComfort.Name = "cbaTaktilSansTouchComfort";
            this.cbaTaktilSansTouchComfort.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMalformationsEars
            // 
            this.cbaMalformationsEars.Location = new System.Drawing.Point(380, 0);
            this.cbaMalformationsEars.Name = "cbaMalformationsEars";
            this.cbaMalformationsEars.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMalformationsEyes
            // 
            this.cbaMalformationsEyes.Location = new System.Drawing.Point(380, 0);
            this.cbaMalformationsEyes.Name = "cbaMalformationsEyes";
            this.cbaMalformationsEyes.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMalformationsOralCavity
            // 
            this.cbaMalformationsOralCavity.Location = new System.Drawing.Point(380, 0);
            this.cbaMalformationsOralCavity.Name = "cbaMalformationsOralCavity";
            this.cbaMalformationsOralCavity.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMalformationsExtremities
            // 
            this.cbaMalformationsExtremities.Location = new System.Drawing.Point(380, 0);
            this.cbaMalformationsExtremities.Name = "cbaMalformationsExtremities";
            this.cbaMalformationsExtremities.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMalformationsGenitals
            // 
            this.cbaMalformationsGenitals.Location = new System.Drawing.Point(380, 0);
            this.cbaMalformationsGenitals.Name = "cbaMalformationsGenitals";
            this.cbaMalformationsGenitals.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaEyeHandCordinationNormal
            // 
            this.cbaEyeHandCordinationNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaEyeHandCordinationNormal.Name = "cbaEyeHandCordinationNormal";
            this.cbaEyeHandCordinationNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaVisionNormal
            // 
            this.cbaVisionNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaVisionNormal.Name = "cbaVisionNormal";
            this.cbaVisionNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaCommunicationNormal
            // 
            this.cbaCommunicationNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaCommunicationNormal.Name = "cbaCommunicationNormal";
            this.cbaCommunicationNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaTaktilSansNormal
            // 
            this.cbaTaktilSansNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaTaktilSansNormal.Name = "cbaTaktilSansNormal";
            this.cbaTaktilSansNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMalformationsNormal
            // 
            this.cbaMalformationsNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaMalformationsNormal.Name = "cbaMalformationsNormal";
            this.cbaMalformationsNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // validatingHandEyeCoordinationLabel
            // 
            this.validatingHandEyeCoordinationLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingHandEyeCoordinationLabel.Name = "validatingHandEyeCoordinationLabel";
            this.validatingHandEyeCoordinationLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingHandEyeCoordinationLabel.Text = "";
            this.validatingHandEyeCoordinationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingSightLabel
            // 
            this.validatingSightLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingSightLabel.Name = "validatingSightLabel";
            this.validatingSightLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingSightLabel.Text = "";
            this.validatingSightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingCommunicationLabel
            // 
            this.validatingCommunicationLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingCommunicationLabel.Name = "validatingCommunicationLabel";
            this.validatingCommunicationLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingCommunicationLabel.Text = "";
            this.validatingCommunicationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingTactileSenseLabel
            // 
            this.validatingTactileSenseLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingTactileSenseLabel.Name = "validatingTactileSenseLabel";
            this.validatingTactileSenseLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingTactileSenseLabel.Text = "";
            this.validatingTactileSenseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingMalformLabel
            // 
            this.validatingMalformLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingMalformLabel.Name = "validatingMalformLabel";
            this.validatingMalformLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingMalformLabel.Text = "";
            this.validatingMalformLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // devChartErrorProvider
            // 
            this.devChartErrorProvider.ContainerControl = this;
            // 
            // label8
            // 
            this.label8.Location = new System.Drawing.Point(8, 0);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(360, 24);
            this.label8.Text = "Normale forhold";
            this.label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(8, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(360, 24);
            this.label18.Text = "Berøring = velvære";
            this.label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label21
            // 
            this.label21.Location = new System.Drawing.Point(8, 0);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(360, 24);
            this.label21.Text = "Misdannelser";
            this.label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label21.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(8, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(360, 24);
            this.label9.Text = "Normale forhold";
            this.label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(8, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(360, 24);
            this.label14.Text = "Ører";
            this.label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(8, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(360, 24);
            this.label15.Text = "Øjne";
            this.label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(8, 0);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(360, 24);
            this.label26.Text = "Mundhule";
            this.label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(8, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(360, 24);
            this.label6.Text = "Ekstremiteter";
            this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label16
            // 
            this.label16.Location = new System.Drawing.Point(8, 0);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(360, 24);
            this.label16.Text = "Genitalier";
            this.label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel6
            // 
            this.panel6.Controls.Add(this.labelCommunicationBabblesVaried);
            this.panel6.Controls.Add(this.ctrlCheckBoxArrayCommunicationBabblesVaried);
            this.panel6.Location = new System.Drawing.Point(0, 96);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(662, 24);
            // 
            // ctrlCheckBoxArrayCommunicationBabblesVaried
            // 
            this.ctrlCheckBoxArrayCommunicationBabblesVaried.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayCommunicationBabblesVaried.Name = "ctrlCheckBoxArrayCommunicationBabblesVaried";
            this.ctrlCheckBoxArrayCommunicationBabblesVaried.Size = new System.Drawing.Size(256, 24);
            // 
            // labelCommunicationBabblesVaried
            // 
            this.labelCommunicationBabblesVaried.Location = new System.Drawing.Point(8, 0);
            this.labelCommunicationBabblesVaried.Name = "labelCommunicationBabblesVaried";
            this.labelCommunicationBabblesVaried.Size = new System.Drawing.Size(360, 24);
            this.labelCommunicationBabblesVaried.Text = "Pludrer varieret";
            this.labelCommunicationBabblesVaried.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.cbaEyeHandCordinationNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaEyeHandCordinationNormal_ArrayCheckedChange);
            this.cbaVisionNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaVisionNormal_ArrayCheckedChange);
            this.cbaCommunicationNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaCommunicationNormal_ArrayCheckedChange);
            this.cbaTaktilSansNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaTaktilSansNormal_ArrayCheckedChange);
            this.cbaMalformationsNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaMalformationsNormal_ArrayCheckedChange);
            // 
            // ctrlDevChartPage2
            // 
            this.Controls.Add(this.panelEyeHandCordination);
            this.Controls.Add(this.panelVision);
            this.Controls.Add(this.panelCommunication);
            this.Controls.Add(this.panelTaktilSans);
            this.Controls.Add(this.panelMalformations);
            this.Font = new System.Drawing.Font("Verdana", 7F);
            this.Name = "ctrlDevChartPage2";
            this.Size = new System.Drawing.Size(664, 730);
            this.panelEyeHandCordination.ResumeLayout(false);
            this.panel39.ResumeLayout(false);
            this.panel67.ResumeLayout(false);
            this.panel73.ResumeLayout(false);
            this.panel78.ResumeLayout(false);
            this.panel83.ResumeLayout(false);
            this.panel88.ResumeLayout(false);
            this.panel93.ResumeLayout(false);
            this.panel45.ResumeLayout(false);
            this.panelVision.ResumeLayout(false);
            this.panel47.ResumeLayout(false);
            this.panel54.ResumeLayout(false);
            this.panel59.ResumeLayout(false);
            this.panel64.ResumeLayout(false);
            this.panel99.ResumeLayout(false);
            this.panel104.ResumeLayout(false);
            this.panel109.ResumeLayout(false);
            this.panelCommunication.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.labelCommunicationBables.ResumeLayout(false);
            this.panel23.ResumeLayout(false);
            this.panel28.ResumeLayout(false);
            this.panelTaktilSans.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel112.ResumeLayout(false);
            this.panelMalformations.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
