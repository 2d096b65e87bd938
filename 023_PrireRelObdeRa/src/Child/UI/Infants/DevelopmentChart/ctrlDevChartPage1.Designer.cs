namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage1 : DevChartPageBase
    {
        #region Component Designer generated code
        /// <summary>
        /// Creates and lays out the page's controls and hooks each section's normal array to its
        /// checked-change handler.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.panel16 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel24 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel33 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel41 = new PrireRel.ObdeRa.Controls.Panel();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.label12 = new PrireRel.ObdeRa.Controls.Label();
            this.label22 = new PrireRel.ObdeRa.Controls.Label();
            this.label27 = new PrireRel.ObdeRa.Controls.Label();
            this.panelReflexes = new PrireRel.ObdeRa.Controls.Panel();
            this.panelHead = new PrireRel.ObdeRa.Controls.Panel();
            this.panelSkinAndNavel = new PrireRel.ObdeRa.Controls.Panel();
            this.panel52 = new PrireRel.ObdeRa.Controls.Panel();
            this.label13 = new PrireRel.ObdeRa.Controls.Label();
            this.label14 = new PrireRel.ObdeRa.Controls.Label();
            this.labelReflexesGrasping = new PrireRel.ObdeRa.Controls.Label();
            this.label17 = new PrireRel.ObdeRa.Controls.Label();
            this.label19 = new PrireRel.ObdeRa.Controls.Label();
            this.label20 = new PrireRel.ObdeRa.Controls.Label();
            this.panel49 = new PrireRel.ObdeRa.Controls.Panel();
            this.label23 = new PrireRel.ObdeRa.Controls.Label();
            this.label24 = new PrireRel.ObdeRa.Controls.Label();
            this.labelLargeFontanelle = new PrireRel.ObdeRa.Controls.Label();
            this.panel66 = new PrireRel.ObdeRa.Controls.Panel();
            this.label30 = new PrireRel.ObdeRa.Controls.Label();
            this.labelSkinNavelEczema = new PrireRel.ObdeRa.Controls.Label();
            this.label32 = new PrireRel.ObdeRa.Controls.Label();
            this.label33 = new PrireRel.ObdeRa.Controls.Label();
            this.labelSkinNavelSkinAndDiaperRegion = new PrireRel.ObdeRa.Controls.Label();
            this.label35 = new PrireRel.ObdeRa.Controls.Label();
            this.panelMotorik = new PrireRel.ObdeRa.Controls.Panel();
            this.label36 = new PrireRel.ObdeRa.Controls.Label();
            this.label37 = new PrireRel.ObdeRa.Controls.Label();
            this.label38 = new PrireRel.ObdeRa.Controls.Label();
            this.label39 = new PrireRel.ObdeRa.Controls.Label();
            this.label40 = new PrireRel.ObdeRa.Controls.Label();
            this.label41 = new PrireRel.ObdeRa.Controls.Label();
            this.label42 = new PrireRel.ObdeRa.Controls.Label();
            this.label43 = new PrireRel.ObdeRa.Controls.Label();
            this.label44 = new PrireRel.ObdeRa.Controls.Label();
            this.panel144 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelHoldsHeadInMidPosition = new PrireRel.ObdeRa.Controls.Label();
            this.cbaReflexesSuckling = new ctrlCheckBoxArray();
            this.cbaReflexesSearching = new ctrlCheckBoxArray();
            this.cbaReflexesWalking = new ctrlCheckBoxArray();
            this.cbaReflexesCreeping = new ctrlCheckBoxArray();
            this.cbaReflexesGrasping = new ctrlCheckBoxArray();
            this.cbaReflexesMoro = new ctrlCheckBoxArray();
            this.cbaReflexesBabinski = new ctrlCheckBoxArray();
            this.cbaHeadLargeFontanelle = new ctrlCheckBoxArray();
            this.cbaHeadSymmetric = new ctrlCheckBoxArray();
            this.cbaHeadCraniotabes = new ctrlCheckBoxArray();
            this.cbaSkinNavelNavel = new ctrlCheckBoxArray();
            this.checkBoxArraySkinNavelSkinAndDiaperRegion = new ctrlCheckBoxArray();
            this.cbaSkinNavelCradleCap = new ctrlCheckBoxArray();
            this.cbaMotorSkillsHoldHeadInPos = new ctrlCheckBoxArray();
            this.cbaMotorSkillRaisesHeadInShoulderStomachPos = new ctrlCheckBoxArray();
            this.cbaMotorSkillRestOnStrechedArmsInStomachPos = new ctrlCheckBoxArray();
            this.cbaMotorSkillRollsOverFromStomachToBack = new ctrlCheckBoxArray();
            this.cbaMotorSkillRollsOverFromBackToStomach = new ctrlCheckBoxArray();
            this.cbaMotorSkillPullOneSelfbyArms = new ctrlCheckBoxArray();
            this.cbaMotorSkillStandOnFlatFoot = new ctrlCheckBoxArray();
            this.cbaMotorSkillSitsSteadilyWithoutSupport = new ctrlCheckBoxArray();
            this.cbaMotorSkillIsPreparingToCrawl = new ctrlCheckBoxArray();
            this.cbaMotorSkillIsPreparingToStandWithSupport = new ctrlCheckBoxArray();
            this.cbaReflexesNormal = new ctrlCheckBoxArray();
            this.cbaHeadNormal = new ctrlCheckBoxArray();
            this.cbaSkinAndNavelNormal = new ctrlCheckBoxArray();
            this.cbaMotorSkillsNormal = new ctrlCheckBoxArray();
            this.cmbVisitationToEdit = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonEdit = new PrireRel.ObdeRa.Controls.Button();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel4 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel11 = new PrireRel.ObdeRa.Controls.Panel();
            this.panelEksem = new PrireRel.ObdeRa.Controls.Panel();
            this.panel13 = new PrireRel.ObdeRa.Controls.Panel();
            this.panelHuden = new PrireRel.ObdeRa.Controls.Panel();
            this.panelFarver = new PrireRel.ObdeRa.Controls.Panel();
            this.panelNavle = new PrireRel.ObdeRa.Controls.Panel();
            this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.panelGribeHaand = new PrireRel.ObdeRa.Controls.Panel();
            this.panelGribeFod = new PrireRel.ObdeRa.Controls.Panel();
            this.panelSoege = new PrireRel.ObdeRa.Controls.Panel();
            this.panelSutte = new PrireRel.ObdeRa.Controls.Panel();
            this.panelSplitter02 = new PrireRel.ObdeRa.Controls.Panel();
            this.panelSplitter03B = new PrireRel.ObdeRa.Controls.Panel();
            this.panelSplitter03 = new PrireRel.ObdeRa.Controls.Panel();
            this.panelSplitter01 = new PrireRel.ObdeRa.Controls.Panel();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.cbaSkinNavelEczema = new ctrlCheckBoxArray();
            this.cbaSkinNavelDrySkin = new ctrlCheckBoxArray();
            this.cbaSkinNavelColours = new ctrlCheckBoxArray();
            this.validatingReflexesLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingHeadLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingSkinAndNavelLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingMotorSkillsLabel = new PrireRel.ObdeRa.Controls.Label();
            this.devChartErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.label4 = new PrireRel.ObdeRa.Controls.Label();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.label18 = new PrireRel.ObdeRa.Controls.Label();
            this.label21 = new PrireRel.ObdeRa.Controls.Label();
            this.label26 = new PrireRel.ObdeRa.Controls.Label();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.label7 = new PrireRel.ObdeRa.Controls.Label();
            this.panel37 = new PrireRel.ObdeRa.Controls.Panel();
            this.label47 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArrayHeadBagesteFontanelle = new ctrlCheckBoxArray();
            this.panel43 = new PrireRel.ObdeRa.Controls.Panel();
            this.label49 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArrayHeadHaematom = new ctrlCheckBoxArray();
            this.panel42 = new PrireRel.ObdeRa.Controls.Panel();
            this.label48 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArrayHeadKraniefurer = new ctrlCheckBoxArray();
            this.panel45 = new PrireRel.ObdeRa.Controls.Panel();
            this.label51 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArrayHeadTorticollis = new ctrlCheckBoxArray();
            this.panel44 = new PrireRel.ObdeRa.Controls.Panel();
            this.label50 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArrayHeadClavikelfraktur = new ctrlCheckBoxArray();
            this.panelTroeske = new PrireRel.ObdeRa.Controls.Panel();
            this.label55 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArraySkinNavelTroeske = new ctrlCheckBoxArray();
            this.panelHaemangiom = new PrireRel.ObdeRa.Controls.Panel();
            this.label53 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArraySkinNavelHaemangiom = new ctrlCheckBoxArray();
            this.panelGulsot = new PrireRel.ObdeRa.Controls.Panel();
            this.label52 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArraySkinNavelGulsot = new ctrlCheckBoxArray();
            this.panel51 = new PrireRel.ObdeRa.Controls.Panel();
            this.label56 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArrayMotorSkillsTonis = new ctrlCheckBoxArray();
            this.panelSplitter04 = new PrireRel.ObdeRa.Controls.Panel();
            this.simpleDateTimePickerVisitationDateA1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerVisitationDateB1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerVisitationDateC1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerVisitationDateD1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelHeadControl = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting = new ctrlCheckBoxArray();
            this.labelMotorSkillsMovesThingsBetweenHands = new PrireRel.ObdeRa.Controls.Panel();
            this.label15 = new PrireRel.ObdeRa.Controls.Label();
            this.ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands = new ctrlCheckBoxArray();
            this.panelTop.SuspendLayout();
            this.panel16.SuspendLayout();
            this.panel24.SuspendLayout();
            this.panel33.SuspendLayout();
            this.panel41.SuspendLayout();
            this.panelReflexes.SuspendLayout();
            this.panelHead.SuspendLayout();
            this.panelSkinAndNavel.SuspendLayout();
            this.panel52.SuspendLayout();
            this.panel49.SuspendLayout();
            this.panel66.SuspendLayout();
            this.panelMotorik.SuspendLayout();
            this.panel144.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel11.SuspendLayout();
            this.panelEksem.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panelHuden.SuspendLayout();
            this.panelFarver.SuspendLayout();
            this.panelNavle.SuspendLayout();
            this.panel19.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panelGribeHaand.SuspendLayout();
            this.panelGribeFod.SuspendLayout();
            this.panelSoege.SuspendLayout();
            this.panelSutte.SuspendLayout();
            this.panelSplitter02.SuspendLayout();
            this.panelSplitter03B.SuspendLayout();
            this.panelSplitter03.SuspendLayout();
            this.panelSplitter01.SuspendLayout();
            this.panel37.SuspendLayout();
            this.panel43.SuspendLayout();
            this.panel42.SuspendLayout();
            this.panel45.SuspendLayout();
            this.panel44.SuspendLayout();
            this.panelTroeske.SuspendLayout();
            this.panelHaemangiom.SuspendLayout();
            this.panelGulsot.SuspendLayout();
            this.panel51.SuspendLayout();
            this.panelSplitter04.SuspendLayout();
            this.panel12.SuspendLayout();
            this.labelMotorSkillsMovesThingsBetweenHands.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelTop
            // 
            this.panelTop.Controls.Add(this.label1);
            this.panelTop.Controls.Add(this.cmbVisitationToEdit);
            this.panelTop.Controls.Add(this.buttonEdit);
            this.panelTop.Controls.Add(this.label11);
            this.panelTop.Controls.Add(this.label12);
            this.panelTop.Controls.Add(this.label22);
            this.panelTop.Controls.Add(this.label27);
            this.panelTop.Controls.Add(this.label2);
            this.panelTop.Controls.Add(this.simpleDateTimePickerVisitationDateA1);
            this.panelTop.Controls.Add(this.simpleDateTimePickerVisitationDateB1);
            this.panelTop.Controls.Add(this.simpleDateTimePickerVisitationDateC1);
            this.panelTop.Controls.Add(this.simpleDateTimePickerVisitationDateD1);
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(664, 56);
            // 
            // panel16
            // 
            this.panel16.Controls.Add(this.label14);
            this.panel16.Controls.Add(this.cbaReflexesNormal);
            this.panel16.Location = new System.Drawing.Point(0, 24);
            this.panel16.Name = "panel16";
            this.panel16.Size = new System.Drawing.Size(662, 24);
            // 
            // panel24
            // 
            this.panel24.Controls.Add(this.label23);
            this.panel24.Controls.Add(this.cbaReflexesCreeping);
            this.panel24.Location = new System.Drawing.Point(0, 120);
            this.panel24.Name = "panel24";
            this.panel24.Size = new System.Drawing.Size(662, 24);
            // 
            // panel33
            // 
            this.panel33.Controls.Add(this.label24);
            this.panel33.Controls.Add(this.cbaReflexesMoro);
            this.panel33.Location = new System.Drawing.Point(0, 168);
            this.panel33.Name = "panel33";
            this.panel33.Size = new System.Drawing.Size(662, 24);
            // 
            // panel41
            // 
            this.panel41.Controls.Add(this.label30);
            this.panel41.Controls.Add(this.cbaReflexesBabinski);
            this.panel41.Location = new System.Drawing.Point(0, 192);
            this.panel41.Name = "panel41";
            this.panel41.Size = new System.Drawing.Size(662, 24);
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(380, 4);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(64, 24);
            this.label11.Text = "A¹";
            this.label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(444, 4);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(64, 24);
            this.label12.Text = "B¹";
            this.label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label22
            // 
            this.label22.Location = new System.Drawing.Point(508, 4);
            this.label22.Name = "label22";
            this.label22.Size = new System.Drawing.Size(64, 24);
            this.label22.Text = "C¹";
            this.label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // label27
            // 
            this.label27.Location = new System.Drawing.Point(572, 4);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(64, 24);
            this.label27.Text = "D¹";
            this.label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panelReflexes
            // 
            this.panelReflexes.Controls.Add(this.label13);
            this.panelReflexes.Controls.Add(this.validatingReflexesLabel);
            this.panelReflexes.Controls.Add(this.panel16);
            this.panelReflexes.Controls.Add(this.panelSutte);
            this.panelReflexes.Controls.Add(this.panelSoege);
            this.panelReflexes.Controls.Add(this.panelGribeFod);
            this.panelReflexes.Controls.Add(this.panel24);
            this.panelReflexes.Controls.Add(this.panelGribeHaand);
            this.panelReflexes.Controls.Add(this.panel33);
            this.panelReflexes.Controls.Add(this.panel41);
            this.panelReflexes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelReflexes.Location = new System.Drawing.Point(0, 64);
            this.panelReflexes.Name = "panelReflexes";
            this.panelReflexes.Size = new System.Drawing.Size(664, 218);
            // 
            // panelHead
            // 
            this.panelHead.Controls.Add(this.label32);
            this.panelHead.Controls.Add(this.validatingHeadLabel);
            this.panelHead.Controls.Add(this.panel52);
            this.panelHead.Controls.Add(this.panel49);
            this.panelHead.Controls.Add(this.panel37);
            this.panelHead.Controls.Add(this.panel66);
            this.panelHead.Controls.Add(this.panel42);
            this.panelHead.Controls.Add(this.panel1);
            this.panelHead.Controls.Add(this.panel43);
            this.panelHead.Controls.Add(this.panel44);
            this.panelHead.Controls.Add(this.panel45);
            this.panelHead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelHead.Location = new System.Drawing.Point(0, 290);
            this.panelHead.Name = "panelHead";
            this.panelHead.Size = new System.Drawing.Size(664, 242);
            // 
            // panelSkinAndNavel
            // 
            this.panelSkinAndNavel.Controls.Add(this.label37);
            this.panelSkinAndNavel.Controls.Add(this.validatingSkinAndNavelLabel);
            this.panelSkinAndNavel.Controls.Add(this.panel2);
            this.panelSkinAndNavel.Controls.Add(this.panelFarver);
            this.panelSkinAndNavel.Controls.Add(this.panelGulsot);
            this.panelSkinAndNavel.Controls.Add(this.panelHuden);
            this.panelSkinAndNavel.Controls.Add(this.panelHaemangiom);
            this.panelSkinAndNavel.Controls.Add(this.panelNavle);
            this.panelSkinAndNavel.Controls.Add(this.panelTroeske);
            this.panelSkinAndNavel.Controls.Add(this.panel3);
            this.panelSkinAndNavel.Controls.Add(this.panelEksem);
            this.panelSkinAndNavel.Controls.Add(this.panel4);
            this.panelSkinAndNavel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelSkinAndNavel.Location = new System.Drawing.Point(0, 540);
            this.panelSkinAndNavel.Name = "panelSkinAndNavel";
            this.panelSkinAndNavel.Size = new System.Drawing.Size(664, 266);
            // 
            // panel52
            // 
            this.panel52.Controls.Add(this.label33);
            this.panel52.Controls.Add(this.cbaHeadNormal);
            this.panel52.Location = new System.Drawing.Point(0, 24);
            this.panel52.Name = "panel52";
            this.panel52.Size = new System.Drawing.Size(662, 24);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(8, 0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(360, 24);
            this.label13.Text = "Reflekser";
            this.label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label13.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(8, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(360, 24);
            this.label14.Text = "Normale forhold";
            this.label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelReflexesGrasping
            // 
            this.labelReflexesGrasping.Location = new System.Drawing.Point(8, 0);
            this.labelReflexesGrasping.Name = "labelReflexesGrasping";
            this.labelReflexesGrasping.Size = new System.Drawing.Size(360, 24);
            this.labelReflexesGrasping.Text = "Gribe (hånd)";
            this.labelReflexesGrasping.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label17
            // 
            this.label17.Location = new System.Drawing.Point(8, 0);
            this.label17.Name = "label17";
            this.label17.Size = new System.Drawing.Size(360, 24);
            this.label17.Text = "Sutte";
            this.label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label19
            // 
            this.label19.Location = new System.Drawing.Point(8, 0);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(360, 24);
            this.label19.Text = "Søge";
            this.label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label20
            // 
            this.label20.Location = new System.Drawing.Point(8, 0);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(360, 24);
            this.label20.Text = "Gribe (fod)";
            this.label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel49
            // 
            this.panel49.Controls.Add(this.labelLargeFontanelle);
            this.panel49.Controls.Add(this.cbaHeadLargeFontanelle);
            this.panel49.Location = new System.Drawing.Point(0, 48);
            this.panel49.Name = "panel49";
            this.panel49.Size = new System.Drawing.Size(662, 24);
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(8, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(360, 24);
            this.label23.Text = "Krybe";
            this.label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label24
            // 
            this.label24.Location = new System.Drawing.Point(8, 0);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(360, 24);
            this.label24.Text = "Moro";
            this.label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelLargeFontanelle
            // 
            this.labelLargeFontanelle.Location = new System.Drawing.Point(8, 0);
            this.labelLargeFontanelle.Name = "labelLargeFontanelle";
            this.labelLargeFontanelle.Size = new System.Drawing.Size(360, 24);
            this.labelLargeFontanelle.Text = "Forreste fontanelle";
            this.labelLargeFontanelle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel66
            // 
            this.panel66.Controls.Add(this.label35);
            this.panel66.Controls.Add(this.cbaHeadSymmetric);
            this.panel66.Location = new System.Drawing.Point(0, 96);
            this.panel66.Name = "panel66";
            this.panel66.Size = new System.Drawing.Size(662, 24);
            // 
            // label30
            // 
            this.label30.Location = new System.Drawing.Point(8, 0);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(360, 24);
            this.label30.Text = "Babinski";
            this.label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelSkinNavelEczema
            // 
            this.labelSkinNavelEczema.Location = new System.Drawing.Point(8, 0);
            this.labelSkinNavelEczema.Name = "labelSkinNavelEczema";
            this.labelSkinNavelEczema.Size = new System.Drawing.Size(360, 24);
            this.labelSkinNavelEczema.Text = "Eksem";
            this.labelSkinNavelEczema.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label32
            // 
            this.label32.Location = new System.Drawing.Point(8, 0);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(360, 24);
            this.label32.Text = "Hoved";
            this.label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label32.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // label33
            // 
            this.label33.Location = new System.Drawing.Point(8, 0);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(360, 24);
            this.label33.Text = "Normale forhold";
            this.label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // labelSkinNavelSkinAndDiaperRegion
            // 
            this.labelSkinNavelSkinAndDiaperRegion.Location = new System.Drawing.Point(8, 0);
            this.labelSkinNavelSkinAndDiaperRegion.Name = "labelSkinNavelSkinAndDiaperRegion";
            this.labelSkinNavelSkinAndDiaperRegion.Size = new System.Drawing.Size(360, 24);
            this.labelSkinNavelSkinAndDiaperRegion.Text = "Huden i bleregionen";
            this.labelSkinNavelSkinAndDiaperRegion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label35
            // 
            this.label35.Location = new System.Drawing.Point(8, 0);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(360, 24);
            this.label35.Text = "Symmetrisk";
            this.label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelMotorik
            // 
            this.panelMotorik.Controls.Add(this.label43);
            this.panelMotorik.Controls.Add(this.validatingMotorSkillsLabel);
            this.panelMotorik.Controls.Add(this.panel5);
            this.panelMotorik.Controls.Add(this.panel51);
            this.panelMotorik.Controls.Add(this.panel12);
            this.panelMotorik.Controls.Add(this.labelMotorSkillsMovesThingsBetweenHands);
            this.panelMotorik.Controls.Add(this.panel144);
            this.panelMotorik.Controls.Add(this.panel7);
            this.panelMotorik.Controls.Add(this.panel8);
            this.panelMotorik.Controls.Add(this.panel9);
            this.panelMotorik.Controls.Add(this.panel10);
            this.panelMotorik.Controls.Add(this.panel11);
            this.panelMotorik.Controls.Add(this.panel13);
            this.panelMotorik.Controls.Add(this.panel19);
            this.panelMotorik.Controls.Add(this.panel20);
            this.panelMotorik.Controls.Add(this.panel21);
            this.panelMotorik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelMotorik.Location = new System.Drawing.Point(0, 814);
            this.panelMotorik.Name = "panelMotorik";
            this.panelMotorik.Size = new System.Drawing.Size(664, 362);
            // 
            // label36
            // 
            this.label36.Location = new System.Drawing.Point(8, 0);
            this.label36.Name = "label36";
            this.label36.Size = new System.Drawing.Size(360, 24);
            this.label36.Text = "Craniotabes";
            this.label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label37
            // 
            this.label37.Location = new System.Drawing.Point(8, 0);
            this.label37.Name = "label37";
            this.label37.Size = new System.Drawing.Size(360, 24);
            this.label37.Text = "Hud og navle";
            this.label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label37.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // label38
            // 
            this.label38.Location = new System.Drawing.Point(8, 0);
            this.label38.Name = "label38";
            this.label38.Size = new System.Drawing.Size(360, 24);
            this.label38.Text = "Normale forhold";
            this.label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label39
            // 
            this.label39.Location = new System.Drawing.Point(8, 0);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(360, 24);
            this.label39.Text = "Farver";
            this.label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label40
            // 
            this.label40.Location = new System.Drawing.Point(8, 0);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(360, 24);
            this.label40.Text = "Navle";
            this.label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label41
            // 
            this.label41.Location = new System.Drawing.Point(8, 0);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(360, 24);
            this.label41.Text = "Tør hud";
            this.label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label42
            // 
            this.label42.Location = new System.Drawing.Point(8, 0);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(360, 24);
            this.label42.Text = "Arp";
            this.label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label43
            // 
            this.label43.Location = new System.Drawing.Point(8, 0);
            this.label43.Name = "label43";
            this.label43.Size = new System.Drawing.Size(360, 24);
            this.label43.Text = "Motorisk udvikling";
            this.label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label43.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // label44
            // 
            this.label44.Location = new System.Drawing.Point(8, 0);
            this.label44.Name = "label44";
            this.label44.Size = new System.Drawing.Size(360, 24);
            this.label44.Text = "Normale forhold";
            this.label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel144
            // 
            this.panel144.Controls.Add(this.labelHoldsHeadInMidPosition);
            this.panel144.Controls.Add(this.cbaMotorSkillsHoldHeadInPos);
            this.panel144.Location = new System.Drawing.Point(0, 120);
            this.panel144.Name = "panel144";
            this.panel144.Size = new System.Drawing.Size(662, 24);
            // 
            // labelHoldsHeadInMidPosition
            // 
            this.labelHoldsHeadInMidPosition.Location = new System.Drawing.Point(8, 0);
            this.labelHoldsHeadInMidPosition.Name = "labelHoldsHeadInMidPosition";
            this.labelHoldsHeadInMidPosition.Size = new System.Drawing.Size(360, 24);
            this.labelHoldsHeadInMidPosition.Text = "Holder hovedet i midtstilling";
            this.labelHoldsHeadInMidPosition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // cbaReflexesSuckling
            // 
            this.cbaReflexesSuckling.Location = new System.Drawing.Point(380, 0);
            this.cbaReflexesSuckling.Name = "cbaReflexesSuckling";
            this.cbaReflexesSuckling.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaReflexesSearching
            // 
            this.cbaReflexesSearching.Location = new System.Drawing.Point(380, 0);
            this.cbaReflexesSearching.Name = "cbaReflexesSearching";
            this.cbaReflexesSearching.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaReflexesWalking
            // 
            this.cbaReflexesWalking.Location = new System.Drawing.Point(380, 0);
            this.cbaReflexesWalking.Name = "cbaReflexesWalking";
            this.cbaReflexesWalking.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaReflexesCreeping
            // 
            this.cbaReflexesCreeping.Location = new System.Drawing.Point(380, 0);
            this.cbaReflexesCreeping.Name = "cbaReflexesCreeping";
            this.cbaReflexesCreeping.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaReflexesGrasping
            // 
            this.cbaReflexesGrasping.Location = new System.Drawing.Point(380, 0);
            this.cbaReflexesGrasping.Name = "cbaReflexesGrasping";
            this.cbaReflexesGrasping.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaReflexesMoro
            // 
            this.cbaReflexesMoro.Location = new System.Drawing.Point(380, 0);
            this.cbaReflexesMoro.Name = "cbaReflexesMoro";
            this.cbaReflexesMoro.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaReflexesBabinski
            // 
            this.cbaReflexesBabinski.Location = new System.Drawing.Point(380, 0);
            this.cbaReflexesBabinski.Name = "cbaReflexesBabinski";
            this.cbaReflexesBabinski.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaHeadLargeFontanelle
            // 
            this.cbaHeadLargeFontanelle.Location = new System.Drawing.Point(380, 0);
            this.cbaHeadLargeFontanelle.Name = "cbaHeadLargeFontanelle";
            this.cbaHeadLargeFontanelle.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaHeadSymmetric
            // 
            this.cbaHeadSymmetric.Location = new System.Drawing.Point(380, 0);
            this.cbaHeadSymmetric.Name = "cbaHeadSymmetric";
            this.cbaHeadSymmetric.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaHeadCraniotabes
            // 
            this.cbaHeadCraniotabes.Location = new System.Drawing.Point(380, 0);
            this.cbaHeadCraniotabes.Name = "cbaHeadCraniotabes";
            this.cbaHeadCraniotabes.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaSkinNavelNavel
            // 
            this.cbaSkinNavelNavel.Location = new System.Drawing.Point(380, 0);
            this.cbaSkinNavelNavel.Name = "cbaSkinNavelNavel";
            this.cbaSkinNavelNavel.Size = new System.Drawing.Size(256, 24);
            // 
            // checkBoxArraySkinNavelSkinAndDiaperRegion
            // 
            this.checkBoxArraySkinNavelSkinAndDiaperRegion.Location = new System.Drawing.Point(380, 0);
            this.checkBoxArraySkinNavelSkinAndDiaperRegion.Name = "checkBoxArraySkinNavelSkinAndDiaperRegion";
            this.checkBoxArraySkinNavelSkinAndDiaperRegion.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaSkinNavelCradleCap
            // 
            this.cbaSkinNavelCradleCap.Location = new System.Drawing.Point(380, 0);
            this.cbaSkinNavelCradleCap.Name = "cbaSkinNavelCradleCap";
            this.cbaSkinNavelCradleCap.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillsHoldHeadInPos
            // 
            this.cbaMotorSkillsHoldHeadInPos.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillsHoldHeadInPos.Name = "cbaMotorSkillsHoldHeadInPos";
            this.cbaMotorSkillsHoldHeadInPos.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillRaisesHeadInShoulderStomachPos
            // 
            this.cbaMotorSkillRaisesHeadInShoulderStomachPos.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillRaisesHeadInShoulderStomachPos.Name = "cbaMotorSkillRaisesHeadInShoulderStomachPos";
            this.cbaMotorSkillRaisesHeadInShoulderStomachPos.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillRestOnStrechedArmsInStomachPos
            // 
            this.cbaMotorSkillRestOnStrechedArmsInStomachPos.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillRestOnStrechedArmsInStomachPos.Name = "cbaMotorSkillRestOnStrechedArmsInStomachPos";
            this.cbaMotorSkillRestOnStrechedArmsInStomachPos.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillRollsOverFromStomachToBack
            // 
            this.cbaMotorSkillRollsOverFromStomachToBack.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillRollsOverFromStomachToBack.Name = "cbaMotorSkillRollsOverFromStomachToBack";
            this.cbaMotorSkillRollsOverFromStomachToBack.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillRollsOverFromBackToStomach
            // 
            this.cbaMotorSkillRollsOverFromBackToStomach.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillRollsOverFromBackToStomach.Name = "cbaMotorSkillRollsOverFromBackToStomach";
            this.cbaMotorSkillRollsOverFromBackToStomach.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillPullOneSelfbyArms
            // 
            this.cbaMotorSkillPullOneSelfbyArms.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillPullOneSelfbyArms.Name = "cbaMotorSkillPullOneSelfbyArms";
            this.cbaMotorSkillPullOneSelfbyArms.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillStandOnFlatFoot
            // 
            this.cbaMotorSkillStandOnFlatFoot.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillStandOnFlatFoot.Name = "cbaMotorSkillStandOnFlatFoot";
            this.cbaMotorSkillStandOnFlatFoot.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillSitsSteadilyWithoutSupport
            // 
            this.cbaMotorSkillSitsSteadilyWithoutSupport.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillSitsSteadilyWithoutSupport.Name = "cbaMotorSkillSitsSteadilyWithoutSupport";
            this.cbaMotorSkillSitsSteadilyWithoutSupport.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillIsPreparingToCrawl
            // 
            this.cbaMotorSkillIsPreparingToCrawl.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillIsPreparingToCrawl.Name = "cbaMotorSkillIsPreparingToCrawl";
            this.cbaMotorSkillIsPreparingToCrawl.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillIsPreparingToStandWithSupport
            // 
            this.cbaMotorSkillIsPreparingToStandWithSupport.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillIsPreparingToStandWithSupport.Name = "cbaMotorSkillIsPreparingToStandWithSupport";
            this.cbaMotorSkillIsPreparingToStandWithSupport.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaReflexesNormal
            // 
            this.cbaReflexesNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaReflexesNormal.Name = "cbaReflexesNormal";
            this.cbaReflexesNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaHeadNormal
            // 
            this.cbaHeadNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaHeadNormal.Name = "cbaHeadNormal";
            this.cbaHeadNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaSkinAndNavelNormal
            // 
            this.cbaSkinAndNavelNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaSkinAndNavelNormal.Name = "cbaSkinAndNavelNormal";
            this.cbaSkinAndNavelNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaMotorSkillsNormal
            // 
            this.cbaMotorSkillsNormal.Location = new System.Drawing.Point(380, 0);
            this.cbaMotorSkillsNormal.Name = "cbaMotorSkillsNormal";
            this.cbaMotorSkillsNormal.Size = new System.Drawing.Size(256, 24);
            // 
            // cmbVisitationToEdit
            // 
            this.cmbVisitationToEdit.Location = new System.Drawing.Point(60, 6);
            this.cmbVisitationToEdit.Name = "cmbVisitationToEdit";
            this.cmbVisitationToEdit.Size = new System.Drawing.Size(160, 20);
            this.cmbVisitationToEdit.TabIndex = 0;
            this.cmbVisitationToEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(8, 4);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(50, 24);
            this.label1.Text = "Besøg:";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // buttonEdit
            // 
            this.buttonEdit.Location = new System.Drawing.Point(228, 5);
            this.buttonEdit.Name = "buttonEdit";
            this.buttonEdit.Size = new System.Drawing.Size(80, 22);
            this.buttonEdit.TabIndex = 1;
            this.buttonEdit.Text = "Redigér";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.label36);
            this.panel1.Controls.Add(this.cbaHeadCraniotabes);
            this.panel1.Location = new System.Drawing.Point(0, 144);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(662, 24);
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.label38);
            this.panel2.Controls.Add(this.cbaSkinAndNavelNormal);
            this.panel2.Location = new System.Drawing.Point(0, 24);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(662, 24);
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.label41);
            this.panel3.Controls.Add(this.cbaSkinNavelDrySkin);
            this.panel3.Location = new System.Drawing.Point(0, 192);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(662, 24);
            // 
            // panel4
            // 
            this.panel4.Controls.Add(this.label42);
            this.panel4.Controls.Add(this.cbaSkinNavelCradleCap);
            this.panel4.Location = new System.Drawing.Point(0, 240);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(662, 24);
            // 
            // panel5
            // 
            this.panel5.Controls.Add(this.label44);
            this.panel5.Controls.Add(this.cbaMotorSkillsNormal);
            this.panel5.Location = new System.Drawing.Point(0, 24);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(662, 24);
            // 
            // panel7
            // 
            this.panel7.Controls.Add(this.label5);
            this.panel7.Controls.Add(this.cbaMotorSkillRaisesHeadInShoulderStomachPos);
            this.panel7.Location = new System.Drawing.Point(0, 144);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(662, 24);
            // 
            // panel8
            // 
            this.panel8.Controls.Add(this.label4);
            this.panel8.Controls.Add(this.cbaMotorSkillRestOnStrechedArmsInStomachPos);
            this.panel8.Location = new System.Drawing.Point(0, 168);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(662, 24);
            // 
            // panel9
            // 
            this.panel9.Controls.Add(this.label3);
            this.panel9.Controls.Add(this.cbaMotorSkillRollsOverFromStomachToBack);
            this.panel9.Location = new System.Drawing.Point(0, 192);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(662, 24);
            // 
            // panel10
            // 
            this.panel10.Controls.Add(this.label10);
            this.panel10.Controls.Add(this.cbaMotorSkillRollsOverFromBackToStomach);
            this.panel10.Location = new System.Drawing.Point(0, 216);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(662, 24);
            // 
            // panel11
            // 
            this.panel11.Controls.Add(this.label18);
            this.panel11.Controls.Add(this.cbaMotorSkillPullOneSelfbyArms);
            this.panel11.Location = new System.Drawing.Point(0, 240);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(662, 24);
            // 
            // panelEksem
            // 
            this.panelEksem.Controls.Add(this.labelSkinNavelEczema);
            this.panelEksem.Controls.Add(this.cbaSkinNavelEczema);
            this.panelEksem.Location = new System.Drawing.Point(0, 216);
            this.panelEksem.Name = "panelEksem";
            this.panelEksem.Size = new System.Drawing.Size(662, 24);
            // 
            // panel13
            // 
            this.panel13.Controls.Add(this.label21);
            this.panel13.Controls.Add(this.cbaMotorSkillStandOnFlatFoot);
            this.panel13.Location = new System.Drawing.Point(0, 264);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(662, 24);
            // 
            // panelHuden
            // 
            this.panelHuden.Controls.Add(this.labelSkinNavelSkinAndDiaperRegion);
            this.panelHuden.Controls.Add(this.checkBoxArraySkinNavelSkinAndDiaperRegion);
            this.panelHuden.Location = new System.Drawing.Point(0, 96);
            this.panelHuden.Name = "panelHuden";
            this.panelHuden.Size = new System.Drawing.Size(662, 24);
            // 
            // panelFarver
            // 
            this.panelFarver.Controls.Add(this.label39);
            this.panelFarver.Controls.Add(this.cbaSkinNavelColours);
            this.panelFarver.Location = new System.Drawing.Point(0, 48);
            this.panelFarver.Name = "panelFarver";
            this.panelFarver.Size = new System.Drawing.Size(662, 24);
            // 
            // panelNavle
            // 
            this.panelNavle.Controls.Add(this.label40);
            this.panelNavle.Controls.Add(this.cbaSkinNavelNavel);
            this.panelNavle.Location = new System.Drawing.Point(0, 144);
            this.panelNavle.Name = "panelNavle";
            this.panelNavle.Size = new System.Drawing.Size(662, 24);
            // 
            // panel19
            // 
            this.panel19.Controls.Add(this.label26);
            this.panel19.Controls.Add(this.cbaMotorSkillSitsSteadilyWithoutSupport);
            this.panel19.Location = new System.Drawing.Point(0, 288);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(662, 24);
            // 
            // panel20
            // 
            this.panel20.Controls.Add(this.label6);
            this.panel20.Controls.Add(this.cbaMotorSkillIsPreparingToCrawl);
            this.panel20.Location = new System.Drawing.Point(0, 312);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(662, 24);
            // 
            // panel21
            // 
            this.panel21.Controls.Add(this.label7);
            this.panel21.Controls.Add(this.cbaMotorSkillIsPreparingToStandWithSupport);
            this.panel21.Location = new System.Drawing.Point(0, 336);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(662, 24);
            // 
            // panelGribeHaand
            // 
            this.panelGribeHaand.Controls.Add(this.labelReflexesGrasping);
            this.panelGribeHaand.Controls.Add(this.cbaReflexesGrasping);
            this.panelGribeHaand.Location = new System.Drawing.Point(0, 144);
            this.panelGribeHaand.Name = "panelGribeHaand";
            this.panelGribeHaand.Size = new System.Drawing.Size(662, 24);
            // 
            // panelGribeFod
            // 
            this.panelGribeFod.Controls.Add(this.label20);
            this.panelGribeFod.Controls.Add(this.cbaReflexesWalking);
            this.panelGribeFod.Location = new System.Drawing.Point(0, 96);
            this.panelGribeFod.Name = "panelGribeFod";
            this.panelGribeFod.Size = new System.Drawing.Size(662, 24);
            // 
            // panelSoege
            // 
            this.panelSoege.Controls.Add(this.label19);
            this.panelSoege.Controls.Add(this.cbaReflexesSearching);
            this.panelSoege.Location = new System.Drawing.Point(0, 72);
            this.panelSoege.Name = "panelSoege";
            this.panelSoege.Size = new System.Drawing.Size(662, 24);
            // 
            // panelSutte
            // 
            this.panelSutte.Controls.Add(this.label17);
            this.panelSutte.Controls.Add(this.cbaReflexesSuckling);
            this.panelSutte.Location = new System.Drawing.Point(0, 48);
            this.panelSutte.Name = "panelSutte";
            this.panelSutte.Size = new System.Drawing.Size(662, 24);
            // 
            // panelSplitter02
            // 
            this.panelSplitter02.Location = new System.Drawing.Point(0, 282);
            this.panelSplitter02.Name = "panelSplitter02";
            this.panelSplitter02.Size = new System.Drawing.Size(664, 8);
            // 
            // panelSplitter03B
            // 
            this.panelSplitter03B.Location = new System.Drawing.Point(0, 806);
            this.panelSplitter03B.Name = "panelSplitter03B";
            this.panelSplitter03B.Size = new System.Drawing.Size(664, 8);
            // 
            // panelSplitter03
            // 
            this.panelSplitter03.Location = new System.Drawing.Point(0, 532);
            this.panelSplitter03.Name = "panelSplitter03";
            this.panelSplitter03.Size = new System.Drawing.Size(664, 8);
            // 
            // panelSplitter01
            // 
            this.panelSplitter01.Location = new System.Drawing.Point(0, 56);
            this.panelSplitter01.Name = "panelSplitter01";
            this.panelSplitter01.Size = new System.Drawing.Size(664, 8);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 30);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(360, 24);
            this.label2.Text = "Besøgsdato";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // cbaSkinNavelEczema
            // 
            this.cbaSkinNavelEczema.Location = new System.Drawing.Point(380, 0);
            this.cbaSkinNavelEczema.Name = "cbaSkinNavelEczema";
            this.cbaSkinNavelEczema.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaSkinNavelDrySkin
            // 
            this.cbaSkinNavelDrySkin.Location = new System.Drawing.Point(380, 0);
            this.cbaSkinNavelDrySkin.Name = "cbaSkinNavelDrySkin";
            this.cbaSkinNavelDrySkin.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaSkinNavelColours
            // 
            this.cbaSkinNavelColours.Location = new System.Drawing.Point(380, 0);
            this.cbaSkinNavelColours.Name = "cbaSkinNavelColours";
            this.cbaSkinNavelColours.Size = new System.Drawing.Size(256, 24);
            // 
            // validatingReflexesLabel
            // 
            this.validatingReflexesLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingReflexesLabel.Name = "validatingReflexesLabel";
            this.validatingReflexesLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingReflexesLabel.Text = "";
            this.validatingReflexesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingHeadLabel
            // 
            this.validatingHeadLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingHeadLabel.Name = "validatingHeadLabel";
            this.validatingHeadLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingHeadLabel.Text = "";
            this.validatingHeadLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingSkinAndNavelLabel
            // 
            this.validatingSkinAndNavelLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingSkinAndNavelLabel.Name = "validatingSkinAndNavelLabel";
            this.validatingSkinAndNavelLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingSkinAndNavelLabel.Text = "";
            this.validatingSkinAndNavelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingMotorSkillsLabel
            // 
            this.validatingMotorSkillsLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingMotorSkillsLabel.Name = "validatingMotorSkillsLabel";
            this.validatingMotorSkillsLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingMotorSkillsLabel.Text = "";
            this.validatingMotorSkillsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // devChartErrorProvider
            // 
            this.devChartErrorProvider.ContainerControl = this;
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(8, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(360, 24);
            this.label5.Text = "Løfter hoved og skuldre i maveleje";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label4
            // 
            this.label4.Location = new System.Drawing.Point(8, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(360, 24);
            this.label4.Text = "Støtter på strakte arme i maveleje";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(360, 24);
            this.label3.Text = "Triller fra mave til ryg";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(8, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(360, 24);
            this.label10.Text = "Triller fra ryg til mave";
            this.label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label18
            // 
            this.label18.Location = new System.Drawing.Point(8, 0);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(360, 24);
            this.label18.Text = "Trækker sig op i armene til siddende";
            this.label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label21
            // 
            this.label21.Location = new System.Drawing.Point(8, 0);
            this.label21.Name = "label21";
            this.label21.Size = new System.Drawing.Size(360, 24);
            this.label21.Text = "Støtter på flad fod";
            this.label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(8, 0);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(360, 24);
            this.label26.Text = "Sidder sikkert selv";
            this.label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(8, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(360, 24);
            this.label6.Text = "Lægger an til at kravle";
            this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(8, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(360, 24);
            this.label7.Text = "Lægger an til at rejse sig ved støtte";
            this.label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel37
            // 
            this.panel37.Controls.Add(this.label47);
            this.panel37.Controls.Add(this.ctrlCheckBoxArrayHeadBagesteFontanelle);
            this.panel37.Location = new System.Drawing.Point(0, 72);
            this.panel37.Name = "panel37";
            this.panel37.Size = new System.Drawing.Size(662, 24);
            // 
            // label47
            // 
            this.label47.Location = new System.Drawing.Point(8, 0);
            this.label47.Name = "label47";
            this.label47.Size = new System.Drawing.Size(360, 24);
            this.label47.Text = "Bageste fontanelle";
            this.label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArrayHeadBagesteFontanelle
            // 
            this.ctrlCheckBoxArrayHeadBagesteFontanelle.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayHeadBagesteFontanelle.Name = "ctrlCheckBoxArrayHeadBagesteFontanelle";
            this.ctrlCheckBoxArrayHeadBagesteFontanelle.Size = new System.Drawing.Size(256, 24);
            // 
            // panel43
            // 
            this.panel43.Controls.Add(this.label49);
            this.panel43.Controls.Add(this.ctrlCheckBoxArrayHeadHaematom);
            this.panel43.Location = new System.Drawing.Point(0, 168);
            this.panel43.Name = "panel43";
            this.panel43.Size = new System.Drawing.Size(662, 24);
            // 
            // label49
            // 
            this.label49.Location = new System.Drawing.Point(8, 0);
            this.label49.Name = "label49";
            this.label49.Size = new System.Drawing.Size(360, 24);
            this.label49.Text = "Hæmatom";
            this.label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArrayHeadHaematom
            // 
            this.ctrlCheckBoxArrayHeadHaematom.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayHeadHaematom.Name = "ctrlCheckBoxArrayHeadHaematom";
            this.ctrlCheckBoxArrayHeadHaematom.Size = new System.Drawing.Size(256, 24);
            // 
            // panel42
            // 
            this.panel42.Controls.Add(this.label48);
            this.panel42.Controls.Add(this.ctrlCheckBoxArrayHeadKraniefurer);
            this.panel42.Location = new System.Drawing.Point(0, 120);
            this.panel42.Name = "panel42";
            this.panel42.Size = new System.Drawing.Size(662, 24);
            // 
            // label48
            // 
            this.label48.Location = new System.Drawing.Point(8, 0);
            this.label48.Name = "label48";
            this.label48.Size = new System.Drawing.Size(360, 24);
            this.label48.Text = "Kraniefurer";
            this.label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArrayHeadKraniefurer
            // 
            this.ctrlCheckBoxArrayHeadKraniefurer.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayHeadKraniefurer.Name = "ctrlCheckBoxArrayHeadKraniefurer";
            this.ctrlCheckBoxArrayHeadKraniefurer.Size = new System.Drawing.Size(256, 24);
            // 
            // panel45
            // 
            this.panel45.Controls.Add(this.label51);
            this.panel45.Controls.Add(this.ctrlCheckBoxArrayHeadTorticollis);
            this.panel45.Location = new System.Drawing.Point(0, 216);
            this.panel45.Name = "panel45";
            this.panel45.Size = new System.Drawing.Size(662, 24);
            // 
            // label51
            // 
            this.label51.Location = new System.Drawing.Point(8, 0);
            this.label51.Name = "label51";
            this.label51.Size = new System.Drawing.Size(360, 24);
            this.label51.Text = "Torticollis";
            this.label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArrayHeadTorticollis
            // 
            this.ctrlCheckBoxArrayHeadTorticollis.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayHeadTorticollis.Name = "ctrlCheckBoxArrayHeadTorticollis";
            this.ctrlCheckBoxArrayHeadTorticollis.Size = new System.Drawing.Size(256, 24);
            // 
            // panel44
            // 
            this.panel44.Controls.Add(this.label50);
            this.panel44.Controls.Add(this.ctrlCheckBoxArrayHeadClavikelfraktur);
            this.panel44.Location = new System.Drawing.Point(0, 192);
            this.panel44.Name = "panel44";
            this.panel44.Size = new System.Drawing.Size(662, 24);
            // 
            // label50
            // 
            this.label50.Location = new System.Drawing.Point(8, 0);
            this.label50.Name = "label50";
            this.label50.Size = new System.Drawing.Size(360, 24);
            this.label50.Text = "Clavikelfraktur";
            this.label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArrayHeadClavikelfraktur
            // 
            this.ctrlCheckBoxArrayHeadClavikelfraktur.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayHeadClavikelfraktur.Name = "ctrlCheckBoxArrayHeadClavikelfraktur";
            this.ctrlCheckBoxArrayHeadClavikelfraktur.Size = new System.Drawing.Size(256, 24);
            // 
            // panelTroeske
            // 
            this.panelTroeske.Controls.Add(this.label55);
            this.panelTroeske.Controls.Add(this.ctrlCheckBoxArraySkinNavelTroeske);
            this.panelTroeske.Location = new System.Drawing.Point(0, 168);
            this.panelTroeske.Name = "panelTroeske";
            this.panelTroeske.Size = new System.Drawing.Size(662, 24);
            // 
            // label55
            // 
            this.label55.Location = new System.Drawing.Point(8, 0);
            this.label55.Name = "label55";
            this.label55.Size = new System.Drawing.Size(360, 24);
            this.label55.Text = "Trøske";
            this.label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArraySkinNavelTroeske
            // 
            this.ctrlCheckBoxArraySkinNavelTroeske.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArraySkinNavelTroeske.Name = "ctrlCheckBoxArraySkinNavelTroeske";
            this.ctrlCheckBoxArraySkinNavelTroeske.Size = new System.Drawing.Size(256, 24);
            // 
            // panelHaemangiom
            // 
            this.panelHaemangiom.Controls.Add(this.label53);
            this.panelHaemangiom.Controls.Add(this.ctrlCheckBoxArraySkinNavelHaemangiom);
            this.panelHaemangiom.Location = new System.Drawing.Point(0, 120);
            this.panelHaemangiom.Name = "panelHaemangiom";
            this.panelHaemangiom.Size = new System.Drawing.Size(662, 24);
            // 
            // label53
            // 
            this.label53.Location = new System.Drawing.Point(8, 0);
            this.label53.Name = "label53";
            this.label53.Size = new System.Drawing.Size(360, 24);
            this.label53.Text = "Hæmangiom";
            this.label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArraySkinNavelHaemangiom
            // 
            this.ctrlCheckBoxArraySkinNavelHaemangiom.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArraySkinNavelHaemangiom.Name = "ctrlCheckBoxArraySkinNavelHaemangiom";
            this.ctrlCheckBoxArraySkinNavelHaemangiom.Size = new System.Drawing.Size(256, 24);
            // 
            // panelGulsot
            // 
            this.panelGulsot.Controls.Add(this.label52);
            this.panelGulsot.Controls.Add(this.ctrlCheckBoxArraySkinNavelGulsot);
            this.panelGulsot.Location = new System.Drawing.Point(0, 72);
            this.panelGulsot.Name = "panelGulsot";
            this.panelGulsot.Size = new System.Drawing.Size(662, 24);
            // 
            // label52
            // 
            this.label52.Location = new System.Drawing.Point(8, 0);
            this.label52.Name = "label52";
            this.label52.Size = new System.Drawing.Size(360, 24);
            this.label52.Text = "Gulsot";
            this.label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArraySkinNavelGulsot
            // 
            this.ctrlCheckBoxArraySkinNavelGulsot.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArraySkinNavelGulsot.Name = "ctrlCheckBoxArraySkinNavelGulsot";
            this.ctrlCheckBoxArraySkinNavelGulsot.Size = new System.Drawing.Size(256, 24);
            // 
            // panel51
            // 
            this.panel51.Controls.Add(this.label56);
            this.panel51.Controls.Add(this.ctrlCheckBoxArrayMotorSkillsTonis);
            this.panel51.Location = new System.Drawing.Point(0, 48);
            this.panel51.Name = "panel51";
            this.panel51.Size = new System.Drawing.Size(662, 24);
            // 
            // label56
            // 
            this.label56.Location = new System.Drawing.Point(8, 0);
            this.label56.Name = "label56";
            this.label56.Size = new System.Drawing.Size(360, 24);
            this.label56.Text = "Tonus";
            this.label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArrayMotorSkillsTonis
            // 
            this.ctrlCheckBoxArrayMotorSkillsTonis.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayMotorSkillsTonis.Name = "ctrlCheckBoxArrayMotorSkillsTonis";
            this.ctrlCheckBoxArrayMotorSkillsTonis.Size = new System.Drawing.Size(256, 24);
            // 
            // panelSplitter04
            // 
            this.panelSplitter04.Location = new System.Drawing.Point(0, 1176);
            this.panelSplitter04.Name = "panelSplitter04";
            this.panelSplitter04.Size = new System.Drawing.Size(664, 8);
            // 
            // simpleDateTimePickerVisitationDateA1
            // 
            this.simpleDateTimePickerVisitationDateA1.Location = new System.Drawing.Point(380, 30);
            this.simpleDateTimePickerVisitationDateA1.Name = "simpleDateTimePickerVisitationDateA1";
            this.simpleDateTimePickerVisitationDateA1.Size = new System.Drawing.Size(62, 20);
            this.simpleDateTimePickerVisitationDateA1.TabIndex = 2;
            // 
            // simpleDateTimePickerVisitationDateB1
            // 
            this.simpleDateTimePickerVisitationDateB1.Location = new System.Drawing.Point(444, 30);
            this.simpleDateTimePickerVisitationDateB1.Name = "simpleDateTimePickerVisitationDateB1";
            this.simpleDateTimePickerVisitationDateB1.Size = new System.Drawing.Size(62, 20);
            this.simpleDateTimePickerVisitationDateB1.TabIndex = 3;
            // 
            // simpleDateTimePickerVisitationDateC1
            // 
            this.simpleDateTimePickerVisitationDateC1.Location = new System.Drawing.Point(508, 30);
            this.simpleDateTimePickerVisitationDateC1.Name = "simpleDateTimePickerVisitationDateC1";
            this.simpleDateTimePickerVisitationDateC1.Size = new System.Drawing.Size(62, 20);
            this.simpleDateTimePickerVisitationDateC1.TabIndex = 4;
            // 
            // simpleDateTimePickerVisitationDateD1
            // 
            this.simpleDateTimePickerVisitationDateD1.Location = new System.Drawing.Point(572, 30);
            this.simpleDateTimePickerVisitationDateD1.Name = "simpleDateTimePickerVisitationDateD1";
            this.simpleDateTimePickerVisitationDateD1.Size = new System.Drawing.Size(62, 20);
            this.simpleDateTimePickerVisitationDateD1.TabIndex = 5;
            // 
            // panel12
            // 
            this.panel12.Controls.Add(this.labelHeadControl);
            this.panel12.Controls.Add(this.ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting);
            this.panel12.Location = new System.Drawing.Point(0, 72);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(662, 24);
            // 
            // labelHeadControl
            // 
            this.labelHeadControl.Location = new System.Drawing.Point(8, 0);
            this.labelHeadControl.Name = "labelHeadControl";
            this.labelHeadControl.Size = new System.Drawing.Size(360, 24);
            this.labelHeadControl.Text = "Hovedkontrol i siddende stilling";
            this.labelHeadControl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting
            // 
            this.ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting.Name = "ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting";
            this.ctrlCheckBoxArrayMotorSkillsHeadControlWhileSitting.Size = new System.Drawing.Size(256, 24);
            // 
            // labelMotorSkillsMovesThingsBetweenHands
            // 
            this.labelMotorSkillsMovesThingsBetweenHands.Controls.Add(this.label15);
            this.labelMotorSkillsMovesThingsBetweenHands.Controls.Add(this.ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands);
            this.labelMotorSkillsMovesThingsBetweenHands.Location = new System.Drawing.Point(0, 96);
            this.labelMotorSkillsMovesThingsBetweenHands.Name = "labelMotorSkillsMovesThingsBetweenHands";
            this.labelMotorSkillsMovesThingsBetweenHands.Size = new System.Drawing.Size(662, 24);
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(8, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(360, 24);
            this.label15.Text = "Flytter ting fra hånd til hånd";
            this.label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands
            // 
            this.ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands.Location = new System.Drawing.Point(380, 0);
            this.ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands.Name = "ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands";
            this.ctrlCheckBoxArrayMotorSkillsMovesThingsBetweenHands.Size = new System.Drawing.Size(256, 24);
            this.cbaReflexesNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaReflexesNormal_ArrayCheckedChange);
            this.cbaHeadNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaHeadNormal_ArrayCheckedChange);
            this.cbaSkinAndNavelNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaSkinAndNavelNormal_ArrayCheckedChange);
            this.cbaMotorSkillsNormal.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaMotorSkillsNormal_ArrayCheckedChange);
            // 
            // ctrlDevChartPage1
            // 
            this.Controls.Add(this.panelTop);
            this.Controls.Add(this.panelSplitter01);
            this.Controls.Add(this.panelReflexes);
            this.Controls.Add(this.panelSplitter02);
            this.Controls.Add(this.panelHead);
            this.Controls.Add(this.panelSplitter03);
            this.Controls.Add(this.panelSkinAndNavel);
            this.Controls.Add(this.panelSplitter03B);
            this.Controls.Add(this.panelMotorik);
            this.Controls.Add(this.panelSplitter04);
            this.Font = new System.Drawing.Font("Verdana", 7F);
            this.Name = "ctrlDevChartPage1";
            this.Size = new System.Drawing.Size(664, 1184);
            this.panelTop.ResumeLayout(false);
            this.panel16.ResumeLayout(false);
            this.panel24.ResumeLayout(false);
            this.panel33.ResumeLayout(false);
            this.panel41.ResumeLayout(false);
            this.panelReflexes.ResumeLayout(false);
            this.panelHead.ResumeLayout(false);
            this.panelSkinAndNavel.ResumeLayout(false);
            this.panel52.ResumeLayout(false);
            this.panel49.ResumeLayout(false);
            this.panel66.ResumeLayout(false);
            this.panelMotorik.ResumeLayout(false);
            this.panel144.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.panel11.ResumeLayout(false);
            this.panelEksem.ResumeLayout(false);
            this.panel13.ResumeLayout(false);
            this.panelHuden.ResumeLayout(false);
            this.panelFarver.ResumeLayout(false);
            this.panelNavle.ResumeLayout(false);
            this.panel19.ResumeLayout(false);
            this.panel20.ResumeLayout(false);
            this.panel21.ResumeLayout(false);
            this.panelGribeHaand.ResumeLayout(false);
            this.panelGribeFod.ResumeLayout(false);
            this.panelSoege.ResumeLayout(false);
            this.panelSutte.ResumeLayout(false);
            this.panelSplitter02.ResumeLayout(false);
            this.panelSplitter03B.ResumeLayout(false);
            this.panelSplitter03.ResumeLayout(false);
            this.panelSplitter01.ResumeLayout(false);
            this.panel37.ResumeLayout(false);
            this.panel43.ResumeLayout(false);
            this.panel42.ResumeLayout(false);
            this.panel45.ResumeLayout(false);
            this.panel44.ResumeLayout(false);
            this.panelTroeske.ResumeLayout(false);
            this.panelHaemangiom.ResumeLayout(false);
            this.panelGulsot.ResumeLayout(false);
            this.panel51.ResumeLayout(false);
            this.panelSplitter04.ResumeLayout(false);
            this.panel12.ResumeLayout(false);
            this.labelMotorSkillsMovesThingsBetweenHands.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
