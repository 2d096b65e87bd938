namespace PrireRel.ObdeRa.Child.UI.Infants.DevelopmentChart
{
    public partial class ctrlDevChartPage3 : DevChartPageBase
    {
        #region Component Designer generated code
        /// <summary>
        /// Creates and lays out the page's controls and hooks each section's normal array to its
        /// checked-change handler.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panel39 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel93 = new PrireRel.ObdeRa.Controls.Panel();
            this.label35 = new PrireRel.ObdeRa.Controls.Label();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.panel22 = new PrireRel.ObdeRa.Controls.Panel();
            this.label5 = new PrireRel.ObdeRa.Controls.Label();
            this.panel24 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel56 = new PrireRel.ObdeRa.Controls.Panel();
            this.label13 = new PrireRel.ObdeRa.Controls.Label();
            this.panel26 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel29 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel30 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel40 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel41 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel48 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel49 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel50 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel51 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel52 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel53 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel54 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel55 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel67 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel71 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel72 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel98 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel99 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel100 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel101 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel102 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel103 = new PrireRel.ObdeRa.Controls.Panel();
            this.label23 = new PrireRel.ObdeRa.Controls.Label();
            this.label24 = new PrireRel.ObdeRa.Controls.Label();
            this.label25 = new PrireRel.ObdeRa.Controls.Label();
            this.label27 = new PrireRel.ObdeRa.Controls.Label();
            this.boel1Row1Label = new PrireRel.ObdeRa.Controls.Label();
            this.boel1Row2Label = new PrireRel.ObdeRa.Controls.Label();
            this.boel2Row2Label = new PrireRel.ObdeRa.Controls.Label();
            this.boel2Row1Label = new PrireRel.ObdeRa.Controls.Label();
            this.panelChildReactToSound = new PrireRel.ObdeRa.Controls.Panel();
            this.panelChildCanSee = new PrireRel.ObdeRa.Controls.Panel();
            this.label32 = new PrireRel.ObdeRa.Controls.Label();
            this.panelSquint = new PrireRel.ObdeRa.Controls.Panel();
            this.panelDischarge = new PrireRel.ObdeRa.Controls.Panel();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.label11 = new PrireRel.ObdeRa.Controls.Label();
            this.label12 = new PrireRel.ObdeRa.Controls.Label();
            this.cbaParentsObsChildReactToSound = new ctrlCheckBoxArray();
            this.cbaParentsObsChildCanSee = new ctrlCheckBoxArray();
            this.cbaParentsObsChildCanSquint = new ctrlCheckBoxArray();
            this.cbaParentsObsDischarge = new ctrlCheckBoxArray();
            this.cbaParentsObsMainChildReactToSound = new ctrlCheckBoxArray();
            this.cbaParentsObsMainChildCanSee = new ctrlCheckBoxArray();
            this.cbaParentsObsMainChildCanSquint = new ctrlCheckBoxArray();
            this.cbaParentsObsMainDischarge = new ctrlCheckBoxArray();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.label7 = new PrireRel.ObdeRa.Controls.Label();
            this.label31 = new PrireRel.ObdeRa.Controls.Label();
            this.label33 = new PrireRel.ObdeRa.Controls.Label();
            this.label34 = new PrireRel.ObdeRa.Controls.Label();
            this.label39 = new PrireRel.ObdeRa.Controls.Label();
            this.label40 = new PrireRel.ObdeRa.Controls.Label();
            this.label41 = new PrireRel.ObdeRa.Controls.Label();
            this.label42 = new PrireRel.ObdeRa.Controls.Label();
            this.label43 = new PrireRel.ObdeRa.Controls.Label();
            this.label44 = new PrireRel.ObdeRa.Controls.Label();
            this.label45 = new PrireRel.ObdeRa.Controls.Label();
            this.label46 = new PrireRel.ObdeRa.Controls.Label();
            this.label47 = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxBOEL_NOT_OK_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxBOEL_OK_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxBOEL_NOT_OK_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxBOEL_OK_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxBOELNotCarriedOut = new PrireRel.ObdeRa.Controls.CheckBox();
            this.buttonEditBOEL = new PrireRel.ObdeRa.Controls.Button();
            this.textBoxSteadyMovementOfTheHead_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxSteadyMovementOfTheHead_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxEyeContact_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxEyeContact_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxGraspsForTheStick_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxGraspsForTheStick_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxHoldsOn_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxHoldsOn_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxContactSmile_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxContactSmile_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxFollowsTheStickWithEyes_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxFollowsTheStickWithEyes_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxEyeAxesParallel_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxEyeAxesParallel_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxConstantBabbling_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxConstantBabbling_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxPutTheStickInMouth_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxPutTheStickInMouth_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxFollowsTheMobileWithEyes_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxFollowsTheMobileWithEyes_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxTurnLeftToBell1_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxTurnLeftToBell1_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxTurnRightToBell1_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxTurnRightToBell1_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxTurnLeftToBell2_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxTurnLeftToBell2_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxTurnRightToBell2_1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.textBoxTurnRightToBell2_2 = new PrireRel.ObdeRa.Controls.TextBox();
            this.simpleDateTimePickerBOELDate_1 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerBOELDate_2 = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.textBoxDPersonality = new PrireRel.ObdeRa.Controls.TextBox();
            this.label30 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxCPersonality = new PrireRel.ObdeRa.Controls.TextBox();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxBPersonality = new PrireRel.ObdeRa.Controls.TextBox();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxAPersonality = new PrireRel.ObdeRa.Controls.TextBox();
            this.validatingDischargeLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingCrossEyedLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingChildIsSeeingLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingResponseToLightLabel = new PrireRel.ObdeRa.Controls.Label();
            this.devChart3ErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.label9 = new PrireRel.ObdeRa.Controls.Label();
            this.label14 = new PrireRel.ObdeRa.Controls.Label();
            this.label15 = new PrireRel.ObdeRa.Controls.Label();
            this.label26 = new PrireRel.ObdeRa.Controls.Label();
            this.panel39.SuspendLayout();
            this.panel93.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel22.SuspendLayout();
            this.panel24.SuspendLayout();
            this.panel56.SuspendLayout();
            this.panel26.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel29.SuspendLayout();
            this.panel30.SuspendLayout();
            this.panel40.SuspendLayout();
            this.panel41.SuspendLayout();
            this.panel48.SuspendLayout();
            this.panel49.SuspendLayout();
            this.panel50.SuspendLayout();
            this.panel51.SuspendLayout();
            this.panel52.SuspendLayout();
            this.panel53.SuspendLayout();
            this.panel54.SuspendLayout();
            this.panel55.SuspendLayout();
            this.panel67.SuspendLayout();
            this.panel71.SuspendLayout();
            this.panel72.SuspendLayout();
            this.panel98.SuspendLayout();
            this.panel99.SuspendLayout();
            this.panel100.SuspendLayout();
            this.panel101.SuspendLayout();
            this.panel102.SuspendLayout();
            this.panel103.SuspendLayout();
            this.panelChildReactToSound.SuspendLayout();
            this.panelChildCanSee.SuspendLayout();
            this.panelSquint.SuspendLayout();
            this.panelDischarge.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel39
            // 
            this.panel39.Controls.Add(this.label35);
            this.panel39.Controls.Add(this.label1);
            this.panel39.Controls.Add(this.label5);
            this.panel39.Controls.Add(this.label13);
            this.panel39.Location = new System.Drawing.Point(0, 0);
            this.panel39.Name = "panel39";
            this.panel39.Size = new System.Drawing.Size(664, 24);
            // 
            // panel93
            // 
            this.panel93.Controls.Add(this.validatingResponseToLightLabel);
            this.panel93.Controls.Add(this.label23);
            this.panel93.Controls.Add(this.cbaParentsObsMainChildReactToSound);
            this.panel93.Location = new System.Drawing.Point(0, 0);
            this.panel93.Name = "panel93";
            this.panel93.Size = new System.Drawing.Size(662, 24);
            // 
            // label35
            // 
            this.label35.Location = new System.Drawing.Point(380, 0);
            this.label35.Name = "label35";
            this.label35.Size = new System.Drawing.Size(64, 24);
            this.label35.Text = "A¹";
            this.label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.label24);
            this.panel1.Controls.Add(this.cbaParentsObsChildReactToSound);
            this.panel1.Location = new System.Drawing.Point(0, 24);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(662, 24);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(444, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(64, 24);
            this.label1.Text = "B¹";
            this.label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel22
            // 
            this.panel22.Controls.Add(this.validatingChildIsSeeingLabel);
            this.panel22.Controls.Add(this.label25);
            this.panel22.Controls.Add(this.cbaParentsObsMainChildCanSee);
            this.panel22.Location = new System.Drawing.Point(0, 0);
            this.panel22.Name = "panel22";
            this.panel22.Size = new System.Drawing.Size(662, 24);
            // 
            // label5
            // 
            this.label5.Location = new System.Drawing.Point(508, 0);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(64, 24);
            this.label5.Text = "C¹";
            this.label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel24
            // 
            this.panel24.Controls.Add(this.label27);
            this.panel24.Controls.Add(this.cbaParentsObsChildCanSee);
            this.panel24.Location = new System.Drawing.Point(0, 24);
            this.panel24.Name = "panel24";
            this.panel24.Size = new System.Drawing.Size(662, 24);
            // 
            // panel56
            // 
            this.panel56.Controls.Add(this.validatingCrossEyedLabel);
            this.panel56.Controls.Add(this.label32);
            this.panel56.Controls.Add(this.cbaParentsObsMainChildCanSquint);
            this.panel56.Location = new System.Drawing.Point(0, 0);
            this.panel56.Name = "panel56";
            this.panel56.Size = new System.Drawing.Size(662, 24);
            // 
            // label13
            // 
            this.label13.Location = new System.Drawing.Point(572, 0);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(64, 24);
            this.label13.Text = "D¹";
            this.label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panel26
            // 
            this.panel26.Controls.Add(this.label10);
            this.panel26.Controls.Add(this.cbaParentsObsChildCanSquint);
            this.panel26.Location = new System.Drawing.Point(0, 24);
            this.panel26.Name = "panel26";
            this.panel26.Size = new System.Drawing.Size(662, 24);
            // 
            // panel28
            // 
            this.panel28.Controls.Add(this.validatingDischargeLabel);
            this.panel28.Controls.Add(this.label11);
            this.panel28.Controls.Add(this.cbaParentsObsMainDischarge);
            this.panel28.Location = new System.Drawing.Point(0, 0);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(662, 24);
            // 
            // panel29
            // 
            this.panel29.Controls.Add(this.label12);
            this.panel29.Controls.Add(this.cbaParentsObsDischarge);
            this.panel29.Location = new System.Drawing.Point(0, 24);
            this.panel29.Name = "panel29";
            this.panel29.Size = new System.Drawing.Size(662, 24);
            // 
            // panel30
            // 
            this.panel30.Controls.Add(this.label6);
            this.panel30.Controls.Add(this.panel40);
            this.panel30.Controls.Add(this.panel41);
            this.panel30.Controls.Add(this.panel48);
            this.panel30.Controls.Add(this.panel49);
            this.panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel30.Location = new System.Drawing.Point(0, 224);
            this.panel30.Name = "panel30";
            this.panel30.Size = new System.Drawing.Size(664, 122);
            // 
            // panel40
            // 
            this.panel40.Controls.Add(this.label7);
            this.panel40.Controls.Add(this.textBoxAPersonality);
            this.panel40.Location = new System.Drawing.Point(0, 24);
            this.panel40.Name = "panel40";
            this.panel40.Size = new System.Drawing.Size(662, 24);
            // 
            // panel41
            // 
            this.panel41.Controls.Add(this.label31);
            this.panel41.Controls.Add(this.textBoxBPersonality);
            this.panel41.Location = new System.Drawing.Point(0, 48);
            this.panel41.Name = "panel41";
            this.panel41.Size = new System.Drawing.Size(662, 24);
            // 
            // panel48
            // 
            this.panel48.Controls.Add(this.label33);
            this.panel48.Controls.Add(this.textBoxCPersonality);
            this.panel48.Location = new System.Drawing.Point(0, 72);
            this.panel48.Name = "panel48";
            this.panel48.Size = new System.Drawing.Size(662, 24);
            // 
            // panel49
            // 
            this.panel49.Controls.Add(this.label34);
            this.panel49.Controls.Add(this.textBoxDPersonality);
            this.panel49.Location = new System.Drawing.Point(0, 96);
            this.panel49.Name = "panel49";
            this.panel49.Size = new System.Drawing.Size(662, 24);
            // 
            // panel50
            // 
            this.panel50.Controls.Add(this.label39);
            this.panel50.Controls.Add(this.boel1Row1Label);
            this.panel50.Controls.Add(this.boel2Row1Label);
            this.panel50.Controls.Add(this.label40);
            this.panel50.Controls.Add(this.simpleDateTimePickerBOELDate_1);
            this.panel50.Controls.Add(this.simpleDateTimePickerBOELDate_2);
            this.panel50.Controls.Add(this.panel51);
            this.panel50.Controls.Add(this.panel52);
            this.panel50.Controls.Add(this.panel53);
            this.panel50.Controls.Add(this.panel54);
            this.panel50.Controls.Add(this.panel55);
            this.panel50.Controls.Add(this.panel67);
            this.panel50.Controls.Add(this.panel71);
            this.panel50.Controls.Add(this.panel72);
            this.panel50.Controls.Add(this.panel98);
            this.panel50.Controls.Add(this.panel99);
            this.panel50.Controls.Add(this.panel100);
            this.panel50.Controls.Add(this.panel101);
            this.panel50.Controls.Add(this.panel102);
            this.panel50.Controls.Add(this.panel103);
            this.panel50.Controls.Add(this.boel1Row2Label);
            this.panel50.Controls.Add(this.boel2Row2Label);
            this.panel50.Controls.Add(this.checkBoxBOEL_OK_1);
            this.panel50.Controls.Add(this.checkBoxBOEL_NOT_OK_1);
            this.panel50.Controls.Add(this.checkBoxBOEL_OK_2);
            this.panel50.Controls.Add(this.checkBoxBOEL_NOT_OK_2);
            this.panel50.Controls.Add(this.checkBoxBOELNotCarriedOut);
            this.panel50.Controls.Add(this.buttonEditBOEL);
            this.panel50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel50.Location = new System.Drawing.Point(0, 346);
            this.panel50.Name = "panel50";
            this.panel50.Size = new System.Drawing.Size(664, 438);
            // 
            // panel51
            // 
            this.panel51.Controls.Add(this.label41);
            this.panel51.Controls.Add(this.textBoxSteadyMovementOfTheHead_1);
            this.panel51.Controls.Add(this.textBoxSteadyMovementOfTheHead_2);
            this.panel51.Location = new System.Drawing.Point(0, 48);
            this.panel51.Name = "panel51";
            this.panel51.Size = new System.Drawing.Size(662, 24);
            // 
            // panel52
            // 
            this.panel52.Controls.Add(this.label42);
            this.panel52.Controls.Add(this.textBoxEyeContact_1);
            this.panel52.Controls.Add(this.textBoxEyeContact_2);
            this.panel52.Location = new System.Drawing.Point(0, 72);
            this.panel52.Name = "panel52";
            this.panel52.Size = new System.Drawing.Size(662, 24);
            // 
            // panel53
            // 
            this.panel53.Controls.Add(this.label43);
            this.panel53.Controls.Add(this.textBoxGraspsForTheStick_1);
            this.panel53.Controls.Add(this.textBoxGraspsForTheStick_2);
            this.panel53.Location = new System.Drawing.Point(0, 96);
            this.panel53.Name = "panel53";
            this.panel53.Size = new System.Drawing.Size(662, 24);
            // 
            // panel54
            // 
            this.panel54.Controls.Add(this.label44);
            this.panel54.Controls.Add(this.textBoxHoldsOn_1);
            this.panel54.Controls.Add(this.textBoxHoldsOn_2);
            this.panel54.Location = new System.Drawing.Point(0, 120);
            this.panel54.Name = "panel54";
            this.panel54.Size = new System.Drawing.Size(662, 24);
            // 
            // panel55
            // 
            this.panel55.Controls.Add(this.label45);
            this.panel55.Controls.Add(this.textBoxContactSmile_1);
            this.panel55.Controls.Add(this.textBoxContactSmile_2);
            this.panel55.Location = new System.Drawing.Point(0, 144);
            this.panel55.Name = "panel55";
            this.panel55.Size = new System.Drawing.Size(662, 24);
            // 
            // panel67
            // 
            this.panel67.Controls.Add(this.label46);
            this.panel67.Controls.Add(this.textBoxFollowsTheStickWithEyes_1);
            this.panel67.Controls.Add(this.textBoxFollowsTheStickWithEyes_2);
            this.panel67.Location = new System.Drawing.Point(0, 168);
            this.panel67.Name = "panel67";
            this.panel67.Size = new System.Drawing.Size(662, 24);
            // 
            // panel71
            // 
            this.panel71.Controls.Add(this.label47);
            this.panel71.Controls.Add(this.textBoxEyeAxesParallel_1);
            this.panel71.Controls.Add(this.textBoxEyeAxesParallel_2);
            this.panel71.Location = new System.Drawing.Point(0, 192);
            this.panel71.Name = "panel71";
            this.panel71.Size = new System.Drawing.Size(662, 24);
            // 
            // panel72
            // 
            this.panel72.Controls.Add(this.label30);
            this.panel72.Controls.Add(this.textBoxConstantBabbling_1);
            this.panel72.Controls.Add(this.textBoxConstantBabbling_2);
            this.panel72.Location = new System.Drawing.Point(0, 216);
            this.panel72.Name = "panel72";
            this.panel72.Size = new System.Drawing.Size(662, 24);
            // 
            // panel98
            // 
            this.panel98.Controls.Add(this.label2);
            this.panel98.Controls.Add(this.textBoxPutTheStickInMouth_1);
            this.panel98.Controls.Add(this.textBoxPutTheStickInMouth_2);
            this.panel98.Location = new System.Drawing.Point(0, 240);
            this.panel98.Name = "panel98";
            this.panel98.Size = new System.Drawing.Size(662, 24);
            // 
            // panel99
            // 
            this.panel99.Controls.Add(this.label3);
            this.panel99.Controls.Add(this.textBoxFollowsTheMobileWithEyes_1);
            this.panel99.Controls.Add(this.textBoxFollowsTheMobileWithEyes_2);
            this.panel99.Location = new System.Drawing.Point(0, 264);
            this.panel99.Name = "panel99";
            this.panel99.Size = new System.Drawing.Size(662, 24);
            // 
            // panel100
            // 
            this.panel100.Controls.Add(this.label9);
            this.panel100.Controls.Add(this.textBoxTurnLeftToBell1_1);
            this.panel100.Controls.Add(this.textBoxTurnLeftToBell1_2);
            this.panel100.Location = new System.Drawing.Point(0, 288);
            this.panel100.Name = "panel100";
            this.panel100.Size = new System.Drawing.Size(662, 24);
            // 
            // panel101
            // 
            this.panel101.Controls.Add(this.label14);
            this.panel101.Controls.Add(this.textBoxTurnRightToBell1_1);
            this.panel101.Controls.Add(this.textBoxTurnRightToBell1_2);
            this.panel101.Location = new System.Drawing.Point(0, 312);
            this.panel101.Name = "panel101";
            this.panel101.Size = new System.Drawing.Size(662, 24);
            // 
            // panel102
            // 
            this.panel102.Controls.Add(this.label15);
            this.panel102.Controls.Add(this.textBoxTurnLeftToBell2_1);
            this.panel102.Controls.Add(this.textBoxTurnLeftToBell2_2);
            this.panel102.Location = new System.Drawing.Point(0, 336);
            this.panel102.Name = "panel102";
            this.panel102.Size = new System.Drawing.Size(662, 24);
            // 
            // panel103
            // 
            this.panel103.Controls.Add(this.label26);
            this.panel103.Controls.Add(this.textBoxTurnRightToBell2_1);
            this.panel103.Controls.Add(this.textBoxTurnRightToBell2_2);
            this.panel103.Location = new System.Drawing.Point(0, 360);
            this.panel103.Name = "panel103";
            this.panel103.Size = new System.Drawing.Size(662, 24);
            // 
            // label23
            // 
            this.label23.Location = new System.Drawing.Point(8, 0);
            this.label23.Name = "label23";
            this.label23.Size = new System.Drawing.Size(360, 24);
            this.label23.Text = "Forældrenes observation: Reagerer barnet på lyd - normalt";
            this.label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label24
            // 
            this.label24.Location = new System.Drawing.Point(8, 0);
            this.label24.Name = "label24";
            this.label24.Size = new System.Drawing.Size(360, 24);
            this.label24.Text = "Forældrenes observation: Reagerer barnet på lyd - afvigende";
            this.label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label25
            // 
            this.label25.Location = new System.Drawing.Point(8, 0);
            this.label25.Name = "label25";
            this.label25.Size = new System.Drawing.Size(360, 24);
            this.label25.Text = "Forældrenes observation: Kan barnet se - normalt";
            this.label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label27
            // 
            this.label27.Location = new System.Drawing.Point(8, 0);
            this.label27.Name = "label27";
            this.label27.Size = new System.Drawing.Size(360, 24);
            this.label27.Text = "Forældrenes observation: Kan barnet se - afvigende";
            this.label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // boel1Row1Label
            // 
            this.boel1Row1Label.Location = new System.Drawing.Point(380, 0);
            this.boel1Row1Label.Name = "boel1Row1Label";
            this.boel1Row1Label.Size = new System.Drawing.Size(100, 24);
            this.boel1Row1Label.Text = "BOEL 1";
            this.boel1Row1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // boel1Row2Label
            // 
            this.boel1Row2Label.Location = new System.Drawing.Point(362, 384);
            this.boel1Row2Label.Name = "boel1Row2Label";
            this.boel1Row2Label.Size = new System.Drawing.Size(16, 24);
            this.boel1Row2Label.Text = "";
            this.boel1Row2Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // boel2Row2Label
            // 
            this.boel2Row2Label.Location = new System.Drawing.Point(490, 384);
            this.boel2Row2Label.Name = "boel2Row2Label";
            this.boel2Row2Label.Size = new System.Drawing.Size(16, 24);
            this.boel2Row2Label.Text = "";
            this.boel2Row2Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // boel2Row1Label
            // 
            this.boel2Row1Label.Location = new System.Drawing.Point(508, 0);
            this.boel2Row1Label.Name = "boel2Row1Label";
            this.boel2Row1Label.Size = new System.Drawing.Size(100, 24);
            this.boel2Row1Label.Text = "BOEL 2";
            this.boel2Row1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panelChildReactToSound
            // 
            this.panelChildReactToSound.Controls.Add(this.panel93);
            this.panelChildReactToSound.Controls.Add(this.panel1);
            this.panelChildReactToSound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelChildReactToSound.Location = new System.Drawing.Point(0, 24);
            this.panelChildReactToSound.Name = "panelChildReactToSound";
            this.panelChildReactToSound.Size = new System.Drawing.Size(664, 50);
            // 
            // panelChildCanSee
            // 
            this.panelChildCanSee.Controls.Add(this.panel22);
            this.panelChildCanSee.Controls.Add(this.panel24);
            this.panelChildCanSee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelChildCanSee.Location = new System.Drawing.Point(0, 74);
            this.panelChildCanSee.Name = "panelChildCanSee";
            this.panelChildCanSee.Size = new System.Drawing.Size(664, 50);
            // 
            // label32
            // 
            this.label32.Location = new System.Drawing.Point(8, 0);
            this.label32.Name = "label32";
            this.label32.Size = new System.Drawing.Size(360, 24);
            this.label32.Text = "Forældrenes observation: Skeler barnet - normalt";
            this.label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panelSquint
            // 
            this.panelSquint.Controls.Add(this.panel56);
            this.panelSquint.Controls.Add(this.panel26);
            this.panelSquint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelSquint.Location = new System.Drawing.Point(0, 124);
            this.panelSquint.Name = "panelSquint";
            this.panelSquint.Size = new System.Drawing.Size(664, 50);
            // 
            // panelDischarge
            // 
            this.panelDischarge.Controls.Add(this.panel28);
            this.panelDischarge.Controls.Add(this.panel29);
            this.panelDischarge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelDischarge.Location = new System.Drawing.Point(0, 174);
            this.panelDischarge.Name = "panelDischarge";
            this.panelDischarge.Size = new System.Drawing.Size(664, 50);
            // 
            // label10
            // 
            this.label10.Location = new System.Drawing.Point(8, 0);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(360, 24);
            this.label10.Text = "Forældrenes observation: Skeler barnet - afvigende";
            this.label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label11
            // 
            this.label11.Location = new System.Drawing.Point(8, 0);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(360, 24);
            this.label11.Text = "Forældrenes observation: Udflåd - normalt";
            this.label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label12
            // 
            this.label12.Location = new System.Drawing.Point(8, 0);
            this.label12.Name = "label12";
            this.label12.Size = new System.Drawing.Size(360, 24);
            this.label12.Text = "Forældrenes observation: Udflåd - afvigende";
            this.label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // cbaParentsObsChildReactToSound
            // 
            this.cbaParentsObsChildReactToSound.Location = new System.Drawing.Point(380, 0);
            this.cbaParentsObsChildReactToSound.Name = "cbaParentsObsChildReactToSound";
            this.cbaParentsObsChildReactToSound.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaParentsObsChildCanSee
            // 
            this.cbaParentsObsChildCanSee.Location = new System.Drawing.Point(380, 0);
            this.cbaParentsObsChildCanSee.Name = "cbaParentsObsChildCanSee";
            this.cbaParentsObsChildCanSee.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaParentsObsChildCanSquint
            // 
            this.cbaParentsObsChildCanSquint.Location = new System.Drawing.Point(380, 0);
            this.cbaParentsObsChildCanSquint.Name = "cbaParentsObsChildCanSquint";
            this.cbaParentsObsChildCanSquint.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaParentsObsDischarge
            // 
            this.cbaParentsObsDischarge.Location = new System.Drawing.Point(380, 0);
            this.cbaParentsObsDischarge.Name = "cbaParentsObsDischarge";
            this.cbaParentsObsDischarge.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaParentsObsMainChildReactToSound
            // 
            this.cbaParentsObsMainChildReactToSound.Location = new System.Drawing.Point(380, 0);
            this.cbaParentsObsMainChildReactToSound.Name = "cbaParentsObsMainChildReactToSound";
            this.cbaParentsObsMainChildReactToSound.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaParentsObsMainChildCanSee
            // 
            this.cbaParentsObsMainChildCanSee.Location = new System.Drawing.Point(380, 0);
            this.cbaParentsObsMainChildCanSee.Name = "cbaParentsObsMainChildCanSee";
            this.cbaParentsObsMainChildCanSee.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaParentsObsMainChildCanSquint
            // 
            this.cbaParentsObsMainChildCanSquint.Location = new System.Drawing.Point(380, 0);
            this.cbaParentsObsMainChildCanSquint.Name = "cbaParentsObsMainChildCanSquint";
            this.cbaParentsObsMainChildCanSquint.Size = new System.Drawing.Size(256, 24);
            // 
            // cbaParentsObsMainDischarge
            // 
            this.cbaParentsObsMainDischarge.Location = new System.Drawing.Point(380, 0);
            this.cbaParentsObsMainDischarge.Name = "cbaParentsObsMainDischarge";
            this.cbaParentsObsMainDischarge.Size = new System.Drawing.Size(256, 24);
            // 
            // label6
            // 
            this.label6.Location = new System.Drawing.Point(8, 0);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(616, 24);
            this.label6.Text = "Forældrenes beskrivelse af barnets personlighed";
            this.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // label7
            // 
            this.label7.Location = new System.Drawing.Point(8, 0);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(40, 24);
            this.label7.Text = "A¹";
            this.label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label31
            // 
            this.label31.Location = new System.Drawing.Point(8, 0);
            this.label31.Name = "label31";
            this.label31.Size = new System.Drawing.Size(40, 24);
            this.label31.Text = "B¹";
            this.label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label33
            // 
            this.label33.Location = new System.Drawing.Point(8, 0);
            this.label33.Name = "label33";
            this.label33.Size = new System.Drawing.Size(40, 24);
            this.label33.Text = "C¹";
            this.label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label34
            // 
            this.label34.Location = new System.Drawing.Point(8, 0);
            this.label34.Name = "label34";
            this.label34.Size = new System.Drawing.Size(40, 24);
            this.label34.Text = "D¹";
            this.label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label39
            // 
            this.label39.Location = new System.Drawing.Point(8, 0);
            this.label39.Name = "label39";
            this.label39.Size = new System.Drawing.Size(200, 24);
            this.label39.Text = "BOEL";
            this.label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.label39.Font = new System.Drawing.Font("Verdana", 7F, System.Drawing.FontStyle.Bold);
            // 
            // label40
            // 
            this.label40.Location = new System.Drawing.Point(8, 24);
            this.label40.Name = "label40";
            this.label40.Size = new System.Drawing.Size(360, 24);
            this.label40.Text = "Testdato";
            this.label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label41
            // 
            this.label41.Location = new System.Drawing.Point(8, 0);
            this.label41.Name = "label41";
            this.label41.Size = new System.Drawing.Size(360, 24);
            this.label41.Text = "Jævn bevægelse af hovedet";
            this.label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label42
            // 
            this.label42.Location = new System.Drawing.Point(8, 0);
            this.label42.Name = "label42";
            this.label42.Size = new System.Drawing.Size(360, 24);
            this.label42.Text = "Øjenkontakt";
            this.label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label43
            // 
            this.label43.Location = new System.Drawing.Point(8, 0);
            this.label43.Name = "label43";
            this.label43.Size = new System.Drawing.Size(360, 24);
            this.label43.Text = "Griber efter pinden";
            this.label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label44
            // 
            this.label44.Location = new System.Drawing.Point(8, 0);
            this.label44.Name = "label44";
            this.label44.Size = new System.Drawing.Size(360, 24);
            this.label44.Text = "Holder fast";
            this.label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label45
            // 
            this.label45.Location = new System.Drawing.Point(8, 0);
            this.label45.Name = "label45";
            this.label45.Size = new System.Drawing.Size(360, 24);
            this.label45.Text = "Kontaktsmil";
            this.label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label46
            // 
            this.label46.Location = new System.Drawing.Point(8, 0);
            this.label46.Name = "label46";
            this.label46.Size = new System.Drawing.Size(360, 24);
            this.label46.Text = "Følger pinden med øjnene";
            this.label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label47
            // 
            this.label47.Location = new System.Drawing.Point(8, 0);
            this.label47.Name = "label47";
            this.label47.Size = new System.Drawing.Size(360, 24);
            this.label47.Text = "Øjenakser parallelle";
            this.label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // checkBoxBOEL_NOT_OK_1
            // 
            this.checkBoxBOEL_NOT_OK_1.Location = new System.Drawing.Point(430, 384);
            this.checkBoxBOEL_NOT_OK_1.Name = "checkBoxBOEL_NOT_OK_1";
            this.checkBoxBOEL_NOT_OK_1.Size = new System.Drawing.Size(60, 24);
            this.checkBoxBOEL_NOT_OK_1.Text = "Ikke OK";
            // 
            // checkBoxBOEL_OK_1
            // 
            this.checkBoxBOEL_OK_1.Location = new System.Drawing.Point(380, 384);
            this.checkBoxBOEL_OK_1.Name = "checkBoxBOEL_OK_1";
            this.checkBoxBOEL_OK_1.Size = new System.Drawing.Size(48, 24);
            this.checkBoxBOEL_OK_1.Text = "OK";
            // 
            // checkBoxBOEL_NOT_OK_2
            // 
            this.checkBoxBOEL_NOT_OK_2.Location = new System.Drawing.Point(558, 384);
            this.checkBoxBOEL_NOT_OK_2.Name = "checkBoxBOEL_NOT_OK_2";
            this.checkBoxBOEL_NOT_OK_2.Size = new System.Drawing.Size(60, 24);
            this.checkBoxBOEL_NOT_OK_2.Text = "Ikke OK";
            // 
            // checkBoxBOEL_OK_2
            // 
            this.checkBoxBOEL_OK_2.Location = new System.Drawing.Point(508, 384);
            this.checkBoxBOEL_OK_2.Name = "checkBoxBOEL_OK_2";
            this.checkBoxBOEL_OK_2.Size = new System.Drawing.Size(48, 24);
            this.checkBoxBOEL_OK_2.Text = "OK";
            // 
            // checkBoxBOELNotCarriedOut
            // 
            this.checkBoxBOELNotCarriedOut.Location = new System.Drawing.Point(8, 410);
            this.checkBoxBOELNotCarriedOut.Name = "checkBoxBOELNotCarriedOut";
            this.checkBoxBOELNotCarriedOut.Size = new System.Drawing.Size(200, 20);
            this.checkBoxBOELNotCarriedOut.Text = "BOEL ikke udført";
            // 
            // buttonEditBOEL
            // 
            this.buttonEditBOEL.Location = new System.Drawing.Point(380, 410);
            this.buttonEditBOEL.Name = "buttonEditBOEL";
            this.buttonEditBOEL.Size = new System.Drawing.Size(100, 22);
            this.buttonEditBOEL.TabIndex = 200;
            this.buttonEditBOEL.Text = "Redigér BOEL";
            // 
            // textBoxSteadyMovementOfTheHead_1
            // 
            this.textBoxSteadyMovementOfTheHead_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxSteadyMovementOfTheHead_1.Name = "textBoxSteadyMovementOfTheHead_1";
            this.textBoxSteadyMovementOfTheHead_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxSteadyMovementOfTheHead_1.TabIndex = 30;
            this.textBoxSteadyMovementOfTheHead_1.MaxLength = 1;
            // 
            // textBoxSteadyMovementOfTheHead_2
            // 
            this.textBoxSteadyMovementOfTheHead_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxSteadyMovementOfTheHead_2.Name = "textBoxSteadyMovementOfTheHead_2";
            this.textBoxSteadyMovementOfTheHead_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxSteadyMovementOfTheHead_2.TabIndex = 130;
            this.textBoxSteadyMovementOfTheHead_2.MaxLength = 1;
            // 
            // textBoxEyeContact_1
            // 
            this.textBoxEyeContact_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxEyeContact_1.Name = "textBoxEyeContact_1";
            this.textBoxEyeContact_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxEyeContact_1.TabIndex = 31;
            this.textBoxEyeContact_1.MaxLength = 1;
            // 
            // textBoxEyeContact_2
            // 
            this.textBoxEyeContact_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxEyeContact_2.Name = "textBoxEyeContact_2";
            this.textBoxEyeContact_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxEyeContact_2.TabIndex = 131;
            this.textBoxEyeContact_2.MaxLength = 1;
            // 
            // textBoxGraspsForTheStick_1
            // 
            this.textBoxGraspsForTheStick_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxGraspsForTheStick_1.Name = "textBoxGraspsForTheStick_1";
            this.textBoxGraspsForTheStick_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxGraspsForTheStick_1.TabIndex = 32;
            this.textBoxGraspsForTheStick_1.MaxLength = 1;
            // 
            // textBoxGraspsForTheStick_2
            // 
            this.textBoxGraspsForTheStick_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxGraspsForTheStick_2.Name = "textBoxGraspsForTheStick_2";
            this.textBoxGraspsForTheStick_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxGraspsForTheStick_2.TabIndex = 132;
            this.textBoxGraspsForTheStick_2.MaxLength = 1;
            // 
            // textBoxHoldsOn_1
            // 
            this.textBoxHoldsOn_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxHoldsOn_1.Name = "textBoxHoldsOn_1";
            this.textBoxHoldsOn_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxHoldsOn_1.TabIndex = 33;
            this.textBoxHoldsOn_1.MaxLength = 1;
            // 
            // textBoxHoldsOn_2
            // 
            this.textBoxHoldsOn_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxHoldsOn_2.Name = "textBoxHoldsOn_2";
            this.textBoxHoldsOn_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxHoldsOn_2.TabIndex = 133;
            this.textBoxHoldsOn_2.MaxLength = 1;
            // 
            // textBoxContactSmile_1
            // 
            this.textBoxContactSmile_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxContactSmile_1.Name = "textBoxContactSmile_1";
            this.textBoxContactSmile_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxContactSmile_1.TabIndex = 34;
            this.textBoxContactSmile_1.MaxLength = 1;
            // 
            // textBoxContactSmile_2
            // 
            this.textBoxContactSmile_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxContactSmile_2.Name = "textBoxContactSmile_2";
            this.textBoxContactSmile_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxContactSmile_2.TabIndex = 134;
            this.textBoxContactSmile_2.MaxLength = 1;
            // 
            // textBoxFollowsTheStickWithEyes_1
            // 
            this.textBoxFollowsTheStickWithEyes_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxFollowsTheStickWithEyes_1.Name = "textBoxFollowsTheStickWithEyes_1";
            this.textBoxFollowsTheStickWithEyes_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxFollowsTheStickWithEyes_1.TabIndex = 35;
            this.textBoxFollowsTheStickWithEyes_1.MaxLength = 1;
            // 
            // textBoxFollowsTheStickWithEyes_2
            // 
            this.textBoxFollowsTheStickWithEyes_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxFollowsTheStickWithEyes_2.Name = "textBoxFollowsTheStickWithEyes_2";
            this.textBoxFollowsTheStickWithEyes_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxFollowsTheStickWithEyes_2.TabIndex = 135;
            this.textBoxFollowsTheStickWithEyes_2.MaxLength = 1;
            // 
            // textBoxEyeAxesParallel_1
            // 
            this.textBoxEyeAxesParallel_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxEyeAxesParallel_1.Name = "textBoxEyeAxesParallel_1";
            this.textBoxEyeAxesParallel_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxEyeAxesParallel_1.TabIndex = 36;
            this.textBoxEyeAxesParallel_1.MaxLength = 1;
            // 
            // textBoxEyeAxesParallel_2
            // 
            this.textBoxEyeAxesParallel_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxEyeAxesParallel_2.Name = "textBoxEyeAxesParallel_2";
            this.textBoxEyeAxesParallel_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxEyeAxesParallel_2.TabIndex = 136;
            this.textBoxEyeAxesParallel_2.MaxLength = 1;
            // 
            // textBoxConstantBabbling_1
            // 
            this.textBoxConstantBabbling_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxConstantBabbling_1.Name = "textBoxConstantBabbling_1";
            this.textBoxConstantBabbling_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxConstantBabbling_1.TabIndex = 37;
            this.textBoxConstantBabbling_1.MaxLength = 1;
            // 
            // textBoxConstantBabbling_2
            // 
            this.textBoxConstantBabbling_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxConstantBabbling_2.Name = "textBoxConstantBabbling_2";
            this.textBoxConstantBabbling_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxConstantBabbling_2.TabIndex = 137;
            this.textBoxConstantBabbling_2.MaxLength = 1;
            // 
            // textBoxPutTheStickInMouth_1
            // 
            this.textBoxPutTheStickInMouth_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxPutTheStickInMouth_1.Name = "textBoxPutTheStickInMouth_1";
            this.textBoxPutTheStickInMouth_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxPutTheStickInMouth_1.TabIndex = 38;
            this.textBoxPutTheStickInMouth_1.MaxLength = 1;
            // 
            // textBoxPutTheStickInMouth_2
            // 
            this.textBoxPutTheStickInMouth_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxPutTheStickInMouth_2.Name = "textBoxPutTheStickInMouth_2";
            this.textBoxPutTheStickInMouth_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxPutTheStickInMouth_2.TabIndex = 138;
            this.textBoxPutTheStickInMouth_2.MaxLength = 1;
            // 
            // textBoxFollowsTheMobileWithEyes_1
            // 
            this.textBoxFollowsTheMobileWithEyes_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxFollowsTheMobileWithEyes_1.Name = "textBoxFollowsTheMobileWithEyes_1";
            this.textBoxFollowsTheMobileWithEyes_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxFollowsTheMobileWithEyes_1.TabIndex = 39;
            this.textBoxFollowsTheMobileWithEyes_1.MaxLength = 1;
            // 
            // textBoxFollowsTheMobileWithEyes_2
            // 
            this.textBoxFollowsTheMobileWithEyes_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxFollowsTheMobileWithEyes_2.Name = "textBoxFollowsTheMobileWithEyes_2";
            this.textBoxFollowsTheMobileWithEyes_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxFollowsTheMobileWithEyes_2.TabIndex = 139;
            this.textBoxFollowsTheMobileWithEyes_2.MaxLength = 1;
            // 
            // textBoxTurnLeftToBell1_1
            // 
            this.textBoxTurnLeftToBell1_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxTurnLeftToBell1_1.Name = "textBoxTurnLeftToBell1_1";
            this.textBoxTurnLeftToBell1_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxTurnLeftToBell1_1.TabIndex = 40;
            this.textBoxTurnLeftToBell1_1.MaxLength = 1;
            // 
            // textBoxTurnLeftToBell1_2
            // 
            this.textBoxTurnLeftToBell1_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxTurnLeftToBell1_2.Name = "textBoxTurnLeftToBell1_2";
            this.textBoxTurnLeftToBell1_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxTurnLeftToBell1_2.TabIndex = 140;
            this.textBoxTurnLeftToBell1_2.MaxLength = 1;
            // 
            // textBoxTurnRightToBell1_1
            // 
            this.textBoxTurnRightToBell1_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxTurnRightToBell1_1.Name = "textBoxTurnRightToBell1_1";
            this.textBoxTurnRightToBell1_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxTurnRightToBell1_1.TabIndex = 41;
            this.textBoxTurnRightToBell1_1.MaxLength = 1;
            // 
            // textBoxTurnRightToBell1_2
            // 
            this.textBoxTurnRightToBell1_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxTurnRightToBell1_2.Name = "textBoxTurnRightToBell1_2";
            this.textBoxTurnRightToBell1_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxTurnRightToBell1_2.TabIndex = 141;
            this.textBoxTurnRightToBell1_2.MaxLength = 1;
            // 
            // textBoxTurnLeftToBell2_1
            // 
            this.textBoxTurnLeftToBell2_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxTurnLeftToBell2_1.Name = "textBoxTurnLeftToBell2_1";
            this.textBoxTurnLeftToBell2_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxTurnLeftToBell2_1.TabIndex = 42;
            this.textBoxTurnLeftToBell2_1.MaxLength = 1;
            // 
            // textBoxTurnLeftToBell2_2
            // 
            this.textBoxTurnLeftToBell2_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxTurnLeftToBell2_2.Name = "textBoxTurnLeftToBell2_2";
            this.textBoxTurnLeftToBell2_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxTurnLeftToBell2_2.TabIndex = 142;
            this.textBoxTurnLeftToBell2_2.MaxLength = 1;
            // 
            // textBoxTurnRightToBell2_1
            // 
            this.textBoxTurnRightToBell2_1.Location = new System.Drawing.Point(414, 2);
            this.textBoxTurnRightToBell2_1.Name = "textBoxTurnRightToBell2_1";
            this.textBoxTurnRightToBell2_1.Size = new System.Drawing.Size(32, 20);
            this.textBoxTurnRightToBell2_1.TabIndex = 43;
            this.textBoxTurnRightToBell2_1.MaxLength = 1;
            // 
            // textBoxTurnRightToBell2_2
            // 
            this.textBoxTurnRightToBell2_2.Location = new System.Drawing.Point(542, 2);
            this.textBoxTurnRightToBell2_2.Name = "textBoxTurnRightToBell2_2";
            this.textBoxTurnRightToBell2_2.Size = new System.Drawing.Size(32, 20);
            this.textBoxTurnRightToBell2_2.TabIndex = 143;
            this.textBoxTurnRightToBell2_2.MaxLength = 1;
            // 
            // simpleDateTimePickerBOELDate_1
            // 
            this.simpleDateTimePickerBOELDate_1.Location = new System.Drawing.Point(380, 26);
            this.simpleDateTimePickerBOELDate_1.Name = "simpleDateTimePickerBOELDate_1";
            this.simpleDateTimePickerBOELDate_1.Size = new System.Drawing.Size(100, 20);
            this.simpleDateTimePickerBOELDate_1.TabIndex = 20;
            // 
            // simpleDateTimePickerBOELDate_2
            // 
            this.simpleDateTimePickerBOELDate_2.Location = new System.Drawing.Point(508, 26);
            this.simpleDateTimePickerBOELDate_2.Name = "simpleDateTimePickerBOELDate_2";
            this.simpleDateTimePickerBOELDate_2.Size = new System.Drawing.Size(100, 20);
            this.simpleDateTimePickerBOELDate_2.TabIndex = 21;
            // 
            // textBoxDPersonality
            // 
            this.textBoxDPersonality.Location = new System.Drawing.Point(56, 2);
            this.textBoxDPersonality.Name = "textBoxDPersonality";
            this.textBoxDPersonality.Size = new System.Drawing.Size(592, 20);
            this.textBoxDPersonality.TabIndex = 13;
            // 
            // label30
            // 
            this.label30.Location = new System.Drawing.Point(8, 0);
            this.label30.Name = "label30";
            this.label30.Size = new System.Drawing.Size(360, 24);
            this.label30.Text = "Konstant pludren";
            this.label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textBoxCPersonality
            // 
            this.textBoxCPersonality.Location = new System.Drawing.Point(56, 2);
            this.textBoxCPersonality.Name = "textBoxCPersonality";
            this.textBoxCPersonality.Size = new System.Drawing.Size(592, 20);
            this.textBoxCPersonality.TabIndex = 12;
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(8, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(360, 24);
            this.label2.Text = "Putter pinden i munden";
            this.label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textBoxBPersonality
            // 
            this.textBoxBPersonality.Location = new System.Drawing.Point(56, 2);
            this.textBoxBPersonality.Name = "textBoxBPersonality";
            this.textBoxBPersonality.Size = new System.Drawing.Size(592, 20);
            this.textBoxBPersonality.TabIndex = 11;
            // 
            // label3
            // 
            this.label3.Location = new System.Drawing.Point(8, 0);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(360, 24);
            this.label3.Text = "Følger uroen med øjnene";
            this.label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // textBoxAPersonality
            // 
            this.textBoxAPersonality.Location = new System.Drawing.Point(56, 2);
            this.textBoxAPersonality.Name = "textBoxAPersonality";
            this.textBoxAPersonality.Size = new System.Drawing.Size(592, 20);
            this.textBoxAPersonality.TabIndex = 10;
            // 
            // validatingDischargeLabel
            // 
            this.validatingDischargeLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingDischargeLabel.Name = "validatingDischargeLabel";
            this.validatingDischargeLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingDischargeLabel.Text = "";
            this.validatingDischargeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingCrossEyedLabel
            // 
            this.validatingCrossEyedLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingCrossEyedLabel.Name = "validatingCrossEyedLabel";
            this.validatingCrossEyedLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingCrossEyedLabel.Text = "";
            this.validatingCrossEyedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingChildIsSeeingLabel
            // 
            this.validatingChildIsSeeingLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingChildIsSeeingLabel.Name = "validatingChildIsSeeingLabel";
            this.validatingChildIsSeeingLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingChildIsSeeingLabel.Text = "";
            this.validatingChildIsSeeingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // validatingResponseToLightLabel
            // 
            this.validatingResponseToLightLabel.Location = new System.Drawing.Point(640, 0);
            this.validatingResponseToLightLabel.Name = "validatingResponseToLightLabel";
            this.validatingResponseToLightLabel.Size = new System.Drawing.Size(16, 24);
            this.validatingResponseToLightLabel.Text = "";
            this.validatingResponseToLightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // devChart3ErrorProvider
            // 
            this.devChart3ErrorProvider.ContainerControl = this;
            // 
            // label9
            // 
            this.label9.Location = new System.Drawing.Point(8, 0);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(360, 24);
            this.label9.Text = "Drejer til venstre mod klokke 1";
            this.label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label14
            // 
            this.label14.Location = new System.Drawing.Point(8, 0);
            this.label14.Name = "label14";
            this.label14.Size = new System.Drawing.Size(360, 24);
            this.label14.Text = "Drejer til højre mod klokke 1";
            this.label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label15
            // 
            this.label15.Location = new System.Drawing.Point(8, 0);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(360, 24);
            this.label15.Text = "Drejer til venstre mod klokke 2";
            this.label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // label26
            // 
            this.label26.Location = new System.Drawing.Point(8, 0);
            this.label26.Name = "label26";
            this.label26.Size = new System.Drawing.Size(360, 24);
            this.label26.Text = "Drejer til højre mod klokke 2";
            this.label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.cbaParentsObsMainChildReactToSound.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaParentsObsMainChildReactToSound_ArrayCheckedChange);
            this.cbaParentsObsMainChildCanSee.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaParentsObsMainChildCanSee_ArrayCheckedChange);
            this.cbaParentsObsMainChildCanSquint.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaParentsObsMainChildCanSquint_ArrayCheckedChange);
            this.cbaParentsObsMainDischarge.ArrayCheckedChange += new System.EventHandler<ArrayEventArgs>(this.cbaParentsObsMainDischarge_ArrayCheckedChange);
            // 
            // ctrlDevChartPage3
            // 
            this.Controls.Add(this.panel39);
            this.Controls.Add(this.panelChildReactToSound);
            this.Controls.Add(this.panelChildCanSee);
            this.Controls.Add(this.panelSquint);
            this.Controls.Add(this.panelDischarge);
            this.Controls.Add(this.panel30);
            this.Controls.Add(this.panel50);
            this.Font = new System.Drawing.Font("Verdana", 7F);
            this.Name = "ctrlDevChartPage3";
            this.Size = new System.Drawing.Size(664, 784);
            this.panel39.ResumeLayout(false);
            this.panel93.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel22.ResumeLayout(false);
            this.panel24.ResumeLayout(false);
            this.panel56.ResumeLayout(false);
            this.panel26.ResumeLayout(false);
            this.panel28.ResumeLayout(false);
            this.panel29.ResumeLayout(false);
            this.panel30.ResumeLayout(false);
            this.panel40.ResumeLayout(false);
            this.panel41.ResumeLayout(false);
            this.panel48.ResumeLayout(false);
            this.panel49.ResumeLayout(false);
            this.panel50.ResumeLayout(false);
            this.panel51.ResumeLayout(false);
            this.panel52.ResumeLayout(false);
            this.panel53.ResumeLayout(false);
            this.panel54.ResumeLayout(false);
            this.panel55.ResumeLayout(false);
            this.panel67.ResumeLayout(false);
            this.panel71.ResumeLayout(false);
            this.panel72.ResumeLayout(false);
            this.panel98.ResumeLayout(false);
            this.panel99.ResumeLayout(false);
            this.panel100.ResumeLayout(false);
            this.panel101.ResumeLayout(false);
            this.panel102.ResumeLayout(false);
            this.panel103.ResumeLayout(false);
            this.panelChildReactToSound.ResumeLayout(false);
            this.panelChildCanSee.ResumeLayout(false);
            this.panelSquint.ResumeLayout(false);
            this.panelDischarge.ResumeLayout(false);
            this.ResumeLayout(false);
        }
        #endregion
    }
}
