using System.ComponentModel;
using System.Windows.Forms;

namespace PrireRel.ObdeRa.Parent.UI.EPDSSchema
{
    partial class EPDSSchemaControl
    {
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelEPDSDetail = new System.Windows.Forms.Panel();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.ePDSErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.panel37 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDSSummarizeScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelEPDSSummarizeScore = new PrireRel.ObdeRa.Controls.Label();
            this.panel38 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingSummarizeLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS10Summarize = new PrireRel.ObdeRa.Controls.Label();
            this.panel39 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDSSummarizeReasons = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxEPDSSummarizeReasons = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDSSummarizeReference = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDSSummarizeNoFillIn = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel34 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS10DamageScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel35 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS10DamageAlmostnever = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS10DamageSometime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS10DamageNever = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS10DamageOften = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel36 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingDamageLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS10Damage = new PrireRel.ObdeRa.Controls.Label();
            this.panel33 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS1LaughScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelEPDSLastWeek = new PrireRel.ObdeRa.Controls.Label();
            this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelEPDSScore = new PrireRel.ObdeRa.Controls.Label();
            this.panel26 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBox14 = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelEPDSHwoToDo = new PrireRel.ObdeRa.Controls.Label();
            this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS3BlameScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel25 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingSleepLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS7SleepProblem = new PrireRel.ObdeRa.Controls.Label();
            this.panel6 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS2JoyAsBefore = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS2JoyNotAsBefore = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS2JoyNotAsUsal = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS2JoyNotAtAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS6TooMuchAsUsually = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS6TooMuchSomeTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS6TooMuchMostOfTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS6TooMuchMostAsUsually = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel16 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPanicLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS5Panic = new PrireRel.ObdeRa.Controls.Label();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS7SleepProblemScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingJoyLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS2Joy = new PrireRel.ObdeRa.Controls.Label();
            this.panel17 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS5PanicScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS2JoyScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel29 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS4WorriedNotAtAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS4WorriedNever = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS4WorriedSomeTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS4WorriedOften = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel14a = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS7SleepproblemYesSometime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS7SleepProblemYesVery = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS7SleepProblemNotAtAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS7SleepProblemHardlyAny = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDSMumAge = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelEPDSMumAge = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxEPDSChildAge = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelEPDSChildAge = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxEPDSSecondBorn = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDSFirstBorn = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelMumAgeUnit = new PrireRel.ObdeRa.Controls.Label();
            this.labelChildAgeUnit = new PrireRel.ObdeRa.Controls.Label();
            this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingGenerelLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDSGenerel = new PrireRel.ObdeRa.Controls.Label();
            this.panel30 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingWorriedLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS4Worried = new PrireRel.ObdeRa.Controls.Label();
            this.panel31 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS4WorriedScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingTooMuchLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS6TooMuch = new PrireRel.ObdeRa.Controls.Label();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS3BlameMostTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS3BlameSomeTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS3BlameNotOften = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS3BlameNotAtAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel22 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS6TooMuchScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS5PanicSomeTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS5PanicOften = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS5PanicNotAtAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS5PanicHardlyNever = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingBlameLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS3Blame = new PrireRel.ObdeRa.Controls.Label();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS9UnhappyScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel4 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingUnhappyLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS9Unhappy = new PrireRel.ObdeRa.Controls.Label();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS9UnhappySometime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS9UnhappyOften = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS9UnhappyNotAtAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS9UnhappyMostTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel11 = new PrireRel.ObdeRa.Controls.Panel();
            this.textBoxEPDS8SadScore = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel13 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS8SadSometime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS8SadOften = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS8SadNotAtAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS8SadMostOfTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel14 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingSadLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS8Sad = new PrireRel.ObdeRa.Controls.Label();
            this.panel27 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEPDS1LaughAsBefore = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS1LaughNotAsBefore = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS1LaughNotAsUsally = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS1LaughNotAtAll = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel32 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingLaughLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDS1Laugh = new PrireRel.ObdeRa.Controls.Label();
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.buttonctrlEPDSSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTopEPDSSchema = new PrireRel.ObdeRa.Controls.Panel();
            this.btnChangeCpr = new PrireRel.ObdeRa.Controls.Button();
            this.labelChildNameValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelChildName = new PrireRel.ObdeRa.Controls.Label();
            this.labelCprValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelCpr = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxEPDS3rdTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerEPDSVisitationondate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelctrEPDSVisitCreator = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDSCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDSVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxEPDS2ndTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEPDS1stTime = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelEPDSVisitationPresent = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDSVisitationdate = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDSVisitCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.labelEPDSMorsPhysicalBehaviour = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelMid.SuspendLayout();
            this.panelEPDSDetail.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ePDSErrorProvider)).BeginInit();
            this.panel37.SuspendLayout();
            this.panel38.SuspendLayout();
            this.panel39.SuspendLayout();
            this.panel34.SuspendLayout();
            this.panel35.SuspendLayout();
            this.panel36.SuspendLayout();
            this.panel33.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panel19.SuspendLayout();
            this.panel26.SuspendLayout();
            this.panel18.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel25.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel16.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel17.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel29.SuspendLayout();
            this.panel14a.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel30.SuspendLayout();
            this.panel31.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel22.SuspendLayout();
            this.panel15.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel11.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panel14.SuspendLayout();
            this.panel27.SuspendLayout();
            this.panel32.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.panelTopEPDSSchema.SuspendLayout();
            this.SuspendLayout();
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.Controls.Add(this.panelEPDSDetail);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 48);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(723, 624);
            this.panelMid.TabIndex = 1;
            // 
            // panelEPDSDetail
            // 
            this.panelEPDSDetail.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panelEPDSDetail.AutoScroll = true;
            this.panelEPDSDetail.Controls.Add(this.panel37);
            this.panelEPDSDetail.Controls.Add(this.panel38);
            this.panelEPDSDetail.Controls.Add(this.panel39);
            this.panelEPDSDetail.Controls.Add(this.panel34);
            this.panelEPDSDetail.Controls.Add(this.panel35);
            this.panelEPDSDetail.Controls.Add(this.panel36);
            this.panelEPDSDetail.Controls.Add(this.panel33);
            this.panelEPDSDetail.Controls.Add(this.panel21);
            this.panelEPDSDetail.Controls.Add(this.panel19);
            this.panelEPDSDetail.Controls.Add(this.panel18);
            this.panelEPDSDetail.Controls.Add(this.panel12);
            this.panelEPDSDetail.Controls.Add(this.panel25);
            this.panelEPDSDetail.Controls.Add(this.panel6);
            this.panelEPDSDetail.Controls.Add(this.panel23);
            this.panelEPDSDetail.Controls.Add(this.panel16);
            this.panelEPDSDetail.Controls.Add(this.panel28);
            this.panelEPDSDetail.Controls.Add(this.panel7);
            this.panelEPDSDetail.Controls.Add(this.panel17);
            this.panelEPDSDetail.Controls.Add(this.panel10);
            this.panelEPDSDetail.Controls.Add(this.panel29);
            this.panelEPDSDetail.Controls.Add(this.panel14a);
            this.panelEPDSDetail.Controls.Add(this.panel2);
            this.panelEPDSDetail.Controls.Add(this.panel3);
            this.panelEPDSDetail.Controls.Add(this.panel30);
            this.panelEPDSDetail.Controls.Add(this.panel31);
            this.panelEPDSDetail.Controls.Add(this.panel20);
            this.panelEPDSDetail.Controls.Add(this.panel8);
            this.panelEPDSDetail.Controls.Add(this.panel22);
            this.panelEPDSDetail.Controls.Add(this.panel15);
            this.panelEPDSDetail.Controls.Add(this.panel9);
            this.panelEPDSDetail.Controls.Add(this.panel1);
            this.panelEPDSDetail.Controls.Add(this.panel4);
            this.panelEPDSDetail.Controls.Add(this.panel5);
            this.panelEPDSDetail.Controls.Add(this.panel11);
            this.panelEPDSDetail.Controls.Add(this.panel13);
            this.panelEPDSDetail.Controls.Add(this.panel14);
            this.panelEPDSDetail.Controls.Add(this.panel27);
            this.panelEPDSDetail.Controls.Add(this.panel32);
            this.panelEPDSDetail.Location = new System.Drawing.Point(0, 0);
            this.panelEPDSDetail.Name = "panelEPDSDetail";
            this.panelEPDSDetail.Size = new System.Drawing.Size(723, 624);
            this.panelEPDSDetail.TabIndex = 0;
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // ePDSErrorProvider
            // 
            this.ePDSErrorProvider.ContainerControl = this;
            // 
            // panel37
            // 
            this.panel37.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel37.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel37.BackColor2 = System.Drawing.Color.White;
            this.panel37.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel37.Controls.Add(this.textBoxEPDSSummarizeScore);
            this.panel37.Controls.Add(this.labelEPDSSummarizeScore);
            this.panel37.Location = new System.Drawing.Point(652, 576);
            this.panel37.Name = "panel37";
            this.panel37.Size = new System.Drawing.Size(71, 48);
            this.panel37.TabIndex = 37;
            // 
            // textBoxEPDSSummarizeScore
            // 
            this.textBoxEPDSSummarizeScore.Enabled = false;
            this.textBoxEPDSSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDSSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDSSummarizeScore.Location = new System.Drawing.Point(16, 24);
            this.textBoxEPDSSummarizeScore.Name = "textBoxEPDSSummarizeScore";
            this.textBoxEPDSSummarizeScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDSSummarizeScore.TabIndex = 1;
            this.textBoxEPDSSummarizeScore.TabStop = false;
            // 
            // labelEPDSSummarizeScore
            // 
            this.labelEPDSSummarizeScore.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSSummarizeScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSSummarizeScore.Location = new System.Drawing.Point(15, 8);
            this.labelEPDSSummarizeScore.Name = "labelEPDSSummarizeScore";
            this.labelEPDSSummarizeScore.Size = new System.Drawing.Size(48, 16);
            this.labelEPDSSummarizeScore.TabIndex = 0;
            this.labelEPDSSummarizeScore.Text = "Samlet score";
            // 
            // panel38
            // 
            this.panel38.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel38.BackColor2 = System.Drawing.Color.White;
            this.panel38.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel38.Controls.Add(this.validatingSummarizeLabel);
            this.panel38.Controls.Add(this.labelEPDS10Summarize);
            this.panel38.Location = new System.Drawing.Point(0, 576);
            this.panel38.Name = "panel38";
            this.panel38.Size = new System.Drawing.Size(144, 48);
            this.panel38.TabIndex = 35;
            // 
            // validatingSummarizeLabel
            // 
            this.validatingSummarizeLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingSummarizeLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingSummarizeLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingSummarizeLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingSummarizeLabel.Location = new System.Drawing.Point(110, 24);
            this.validatingSummarizeLabel.Name = "validatingSummarizeLabel";
            this.validatingSummarizeLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingSummarizeLabel.TabIndex = 16;
            this.validatingSummarizeLabel.Text = "A";
            this.validatingSummarizeLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS10Summarize
            // 
            this.labelEPDS10Summarize.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS10Summarize.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS10Summarize.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS10Summarize.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS10Summarize.Location = new System.Drawing.Point(8, 16);
            this.labelEPDS10Summarize.Name = "labelEPDS10Summarize";
            this.labelEPDS10Summarize.Size = new System.Drawing.Size(120, 16);
            this.labelEPDS10Summarize.TabIndex = 0;
            this.labelEPDS10Summarize.Text = "Sammenfatning";
            // 
            // panel39
            // 
            this.panel39.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel39.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel39.BackColor2 = System.Drawing.Color.White;
            this.panel39.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel39.Controls.Add(this.textBoxEPDSSummarizeReasons);
            this.panel39.Controls.Add(this.checkBoxEPDSSummarizeReasons);
            this.panel39.Controls.Add(this.checkBoxEPDSSummarizeReference);
            this.panel39.Controls.Add(this.checkBoxEPDSSummarizeNoFillIn);
            this.panel39.Location = new System.Drawing.Point(144, 576);
            this.panel39.Name = "panel39";
            this.panel39.Size = new System.Drawing.Size(508, 48);
            this.panel39.TabIndex = 36;
            // 
            // textBoxEPDSSummarizeReasons
            // 
            this.textBoxEPDSSummarizeReasons.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.textBoxEPDSSummarizeReasons.Enabled = false;
            this.textBoxEPDSSummarizeReasons.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDSSummarizeReasons.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDSSummarizeReasons.Location = new System.Drawing.Point(344, 24);
            this.textBoxEPDSSummarizeReasons.Name = "textBoxEPDSSummarizeReasons";
            this.textBoxEPDSSummarizeReasons.Size = new System.Drawing.Size(156, 19);
            this.textBoxEPDSSummarizeReasons.TabIndex = 3;
            // 
            // checkBoxEPDSSummarizeReasons
            // 
            this.checkBoxEPDSSummarizeReasons.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDSSummarizeReasons.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDSSummarizeReasons.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDSSummarizeReasons.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDSSummarizeReasons.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDSSummarizeReasons.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDSSummarizeReasons.Name = "checkBoxEPDSSummarizeReasons";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDSSummarizeReasons, true);
            this.checkBoxEPDSSummarizeReasons.Size = new System.Drawing.Size(344, 16);
            this.checkBoxEPDSSummarizeReasons.TabIndex = 1;
            this.checkBoxEPDSSummarizeReasons.Text = "Det kan ikke lade sig gøre at udfylde spørgeskema, på grund af ";
            this.checkBoxEPDSSummarizeReasons.UseVisualStyleBackColor = false;
            this.checkBoxEPDSSummarizeReasons.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDSSummarizeReasons.CheckedChanged += new System.EventHandler(this.checkBoxEPDSSummarizeReasons_CheckedChanged);
            // 
            // checkBoxEPDSSummarizeReference
            // 
            this.checkBoxEPDSSummarizeReference.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDSSummarizeReference.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDSSummarizeReference.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDSSummarizeReference.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDSSummarizeReference.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDSSummarizeReference.Location = new System.Drawing.Point(290, 8);
            this.checkBoxEPDSSummarizeReference.Name = "checkBoxEPDSSummarizeReference";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDSSummarizeReference, true);
            this.checkBoxEPDSSummarizeReference.Size = new System.Drawing.Size(62, 16);
            this.checkBoxEPDSSummarizeReference.TabIndex = 2;
            this.checkBoxEPDSSummarizeReference.Text = "Henvist";
            this.checkBoxEPDSSummarizeReference.UseVisualStyleBackColor = false;
            this.checkBoxEPDSSummarizeReference.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxEPDSSummarizeNoFillIn
            // 
            this.checkBoxEPDSSummarizeNoFillIn.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDSSummarizeNoFillIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDSSummarizeNoFillIn.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDSSummarizeNoFillIn.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDSSummarizeNoFillIn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDSSummarizeNoFillIn.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDSSummarizeNoFillIn.Name = "checkBoxEPDSSummarizeNoFillIn";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDSSummarizeNoFillIn, true);
            this.checkBoxEPDSSummarizeNoFillIn.Size = new System.Drawing.Size(288, 16);
            this.checkBoxEPDSSummarizeNoFillIn.TabIndex = 0;
            this.checkBoxEPDSSummarizeNoFillIn.Text = "Mor/far/partner ønsker ikke at udfylde spørgeskema";
            this.checkBoxEPDSSummarizeNoFillIn.UseVisualStyleBackColor = false;
            this.checkBoxEPDSSummarizeNoFillIn.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDSSummarizeNoFillIn.CheckedChanged += new System.EventHandler(this.checkBoxEPDSSummarizeNoFillIn_CheckedChanged);
            // 
            // panel34
            // 
            this.panel34.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel34.BackColor = System.Drawing.Color.White;
            this.panel34.BackColor2 = System.Drawing.Color.White;
            this.panel34.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel34.Controls.Add(this.textBoxEPDS10DamageScore);
            this.panel34.Location = new System.Drawing.Point(652, 528);
            this.panel34.Name = "panel34";
            this.panel34.Size = new System.Drawing.Size(71, 48);
            this.panel34.TabIndex = 34;
            // 
            // textBoxEPDS10DamageScore
            // 
            this.textBoxEPDS10DamageScore.Enabled = false;
            this.textBoxEPDS10DamageScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS10DamageScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS10DamageScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS10DamageScore.Name = "textBoxEPDS10DamageScore";
            this.textBoxEPDS10DamageScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS10DamageScore.TabIndex = 0;
            this.textBoxEPDS10DamageScore.TabStop = false;
            // 
            // panel35
            // 
            this.panel35.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel35.BackColor = System.Drawing.Color.White;
            this.panel35.BackColor2 = System.Drawing.Color.White;
            this.panel35.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel35.Controls.Add(this.checkBoxEPDS10DamageAlmostnever);
            this.panel35.Controls.Add(this.checkBoxEPDS10DamageSometime);
            this.panel35.Controls.Add(this.checkBoxEPDS10DamageNever);
            this.panel35.Controls.Add(this.checkBoxEPDS10DamageOften);
            this.panel35.Location = new System.Drawing.Point(144, 528);
            this.panel35.Name = "panel35";
            this.panel35.Size = new System.Drawing.Size(508, 48);
            this.panel35.TabIndex = 33;
            // 
            // checkBoxEPDS10DamageAlmostnever
            // 
            this.checkBoxEPDS10DamageAlmostnever.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS10DamageAlmostnever.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS10DamageAlmostnever.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS10DamageAlmostnever.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS10DamageAlmostnever.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS10DamageAlmostnever.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS10DamageAlmostnever.Name = "checkBoxEPDS10DamageAlmostnever";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS10DamageAlmostnever, true);
            this.checkBoxEPDS10DamageAlmostnever.Size = new System.Drawing.Size(136, 16);
            this.checkBoxEPDS10DamageAlmostnever.TabIndex = 2;
            this.checkBoxEPDS10DamageAlmostnever.Text = "Næsten aldrig";
            this.checkBoxEPDS10DamageAlmostnever.UseVisualStyleBackColor = false;
            this.checkBoxEPDS10DamageAlmostnever.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS10DamageAlmostnever.CheckedChanged += new System.EventHandler(this.checkBoxEPDS10_CheckedChanged);
            // 
            // checkBoxEPDS10DamageSometime
            // 
            this.checkBoxEPDS10DamageSometime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS10DamageSometime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS10DamageSometime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS10DamageSometime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS10DamageSometime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS10DamageSometime.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS10DamageSometime.Name = "checkBoxEPDS10DamageSometime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS10DamageSometime, true);
            this.checkBoxEPDS10DamageSometime.Size = new System.Drawing.Size(112, 16);
            this.checkBoxEPDS10DamageSometime.TabIndex = 1;
            this.checkBoxEPDS10DamageSometime.Text = "Ja, af og til";
            this.checkBoxEPDS10DamageSometime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS10DamageSometime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS10DamageSometime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS10_CheckedChanged);
            // 
            // checkBoxEPDS10DamageNever
            // 
            this.checkBoxEPDS10DamageNever.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS10DamageNever.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS10DamageNever.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS10DamageNever.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS10DamageNever.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS10DamageNever.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS10DamageNever.Name = "checkBoxEPDS10DamageNever";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS10DamageNever, true);
            this.checkBoxEPDS10DamageNever.Size = new System.Drawing.Size(136, 16);
            this.checkBoxEPDS10DamageNever.TabIndex = 3;
            this.checkBoxEPDS10DamageNever.Text = "Nej, aldrig";
            this.checkBoxEPDS10DamageNever.UseVisualStyleBackColor = false;
            this.checkBoxEPDS10DamageNever.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS10DamageNever.CheckedChanged += new System.EventHandler(this.checkBoxEPDS10_CheckedChanged);
            // 
            // checkBoxEPDS10DamageOften
            // 
            this.checkBoxEPDS10DamageOften.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS10DamageOften.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS10DamageOften.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS10DamageOften.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS10DamageOften.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS10DamageOften.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS10DamageOften.Name = "checkBoxEPDS10DamageOften";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS10DamageOften, true);
            this.checkBoxEPDS10DamageOften.Size = new System.Drawing.Size(120, 16);
            this.checkBoxEPDS10DamageOften.TabIndex = 0;
            this.checkBoxEPDS10DamageOften.Text = "Ja, temmelig ofte";
            this.checkBoxEPDS10DamageOften.UseVisualStyleBackColor = false;
            this.checkBoxEPDS10DamageOften.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS10DamageOften.CheckedChanged += new System.EventHandler(this.checkBoxEPDS10_CheckedChanged);
            // 
            // panel36
            // 
            this.panel36.BackColor = System.Drawing.Color.White;
            this.panel36.BackColor2 = System.Drawing.Color.White;
            this.panel36.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel36.Controls.Add(this.validatingDamageLabel);
            this.panel36.Controls.Add(this.labelEPDS10Damage);
            this.panel36.Location = new System.Drawing.Point(0, 528);
            this.panel36.Name = "panel36";
            this.panel36.Size = new System.Drawing.Size(144, 48);
            this.panel36.TabIndex = 32;
            // 
            // validatingDamageLabel
            // 
            this.validatingDamageLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingDamageLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingDamageLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingDamageLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingDamageLabel.Location = new System.Drawing.Point(110, 24);
            this.validatingDamageLabel.Name = "validatingDamageLabel";
            this.validatingDamageLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingDamageLabel.TabIndex = 16;
            this.validatingDamageLabel.Text = "A";
            this.validatingDamageLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS10Damage
            // 
            this.labelEPDS10Damage.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS10Damage.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS10Damage.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS10Damage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS10Damage.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS10Damage.Name = "labelEPDS10Damage";
            this.labelEPDS10Damage.Size = new System.Drawing.Size(120, 29);
            this.labelEPDS10Damage.TabIndex = 0;
            this.labelEPDS10Damage.Text = "10. Tænkt på at gøre skade på mig selv";
            // 
            // panel33
            // 
            this.panel33.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel33.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel33.BackColor2 = System.Drawing.Color.White;
            this.panel33.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel33.Controls.Add(this.textBoxEPDS1LaughScore);
            this.panel33.Location = new System.Drawing.Point(652, 80);
            this.panel33.Name = "panel33";
            this.panel33.Size = new System.Drawing.Size(71, 48);
            this.panel33.TabIndex = 7;
            // 
            // textBoxEPDS1LaughScore
            // 
            this.textBoxEPDS1LaughScore.Enabled = false;
            this.textBoxEPDS1LaughScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS1LaughScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS1LaughScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS1LaughScore.Name = "textBoxEPDS1LaughScore";
            this.textBoxEPDS1LaughScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS1LaughScore.TabIndex = 0;
            this.textBoxEPDS1LaughScore.TabStop = false;
            // 
            // panel21
            // 
            this.panel21.BackColor = System.Drawing.Color.White;
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Controls.Add(this.labelEPDSLastWeek);
            this.panel21.Location = new System.Drawing.Point(0, 40);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(144, 40);
            this.panel21.TabIndex = 2;
            // 
            // labelEPDSLastWeek
            // 
            this.labelEPDSLastWeek.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSLastWeek.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSLastWeek.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSLastWeek.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSLastWeek.Location = new System.Drawing.Point(8, 8);
            this.labelEPDSLastWeek.Name = "labelEPDSLastWeek";
            this.labelEPDSLastWeek.Size = new System.Drawing.Size(120, 24);
            this.labelEPDSLastWeek.TabIndex = 0;
            this.labelEPDSLastWeek.Text = "Jeg har inden for den sidste uge";
            // 
            // panel19
            // 
            this.panel19.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel19.BackColor = System.Drawing.Color.White;
            this.panel19.BackColor2 = System.Drawing.Color.White;
            this.panel19.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel19.Controls.Add(this.labelEPDSScore);
            this.panel19.Controls.Add(this.panel26);
            this.panel19.Location = new System.Drawing.Point(652, 40);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(71, 40);
            this.panel19.TabIndex = 4;
            // 
            // labelEPDSScore
            // 
            this.labelEPDSScore.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSScore.Location = new System.Drawing.Point(16, 8);
            this.labelEPDSScore.Name = "labelEPDSScore";
            this.labelEPDSScore.Size = new System.Drawing.Size(40, 16);
            this.labelEPDSScore.TabIndex = 0;
            this.labelEPDSScore.Text = "Score";
            // 
            // panel26
            // 
            this.panel26.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel26.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel26.BackColor2 = System.Drawing.Color.White;
            this.panel26.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel26.Controls.Add(this.checkBox14);
            this.panel26.Location = new System.Drawing.Point(0, 40);
            this.panel26.Name = "panel26";
            this.panel26.Size = new System.Drawing.Size(63, 56);
            this.panel26.TabIndex = 1;
            // 
            // checkBox14
            // 
            this.checkBox14.BackColor = System.Drawing.Color.Transparent;
            this.checkBox14.Enabled = false;
            this.checkBox14.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBox14.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBox14.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBox14.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBox14.Location = new System.Drawing.Point(8, 16);
            this.checkBox14.Name = "checkBox14";
            this.checkBox14.Size = new System.Drawing.Size(62, 16);
            this.checkBox14.TabIndex = 0;
            this.checkBox14.Text = "Henvist";
            this.checkBox14.UseVisualStyleBackColor = false;
            this.checkBox14.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel18
            // 
            this.panel18.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel18.BackColor = System.Drawing.Color.White;
            this.panel18.BackColor2 = System.Drawing.Color.White;
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel18.Controls.Add(this.labelEPDSHwoToDo);
            this.panel18.Location = new System.Drawing.Point(142, 40);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(510, 40);
            this.panel18.TabIndex = 3;
            // 
            // labelEPDSHwoToDo
            // 
            this.labelEPDSHwoToDo.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSHwoToDo.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSHwoToDo.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSHwoToDo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSHwoToDo.Location = new System.Drawing.Point(8, 8);
            this.labelEPDSHwoToDo.Name = "labelEPDSHwoToDo";
            this.labelEPDSHwoToDo.Size = new System.Drawing.Size(530, 29);
            this.labelEPDSHwoToDo.TabIndex = 0;
            this.labelEPDSHwoToDo.Text = "Sæt kryds ud for mors/fars/partners svar, om hvordan hun/han har haft det den sid" +
    "ste uge";
            // 
            // panel12
            // 
            this.panel12.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel12.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.textBoxEPDS3BlameScore);
            this.panel12.Location = new System.Drawing.Point(652, 176);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(71, 48);
            this.panel12.TabIndex = 13;
            // 
            // textBoxEPDS3BlameScore
            // 
            this.textBoxEPDS3BlameScore.Enabled = false;
            this.textBoxEPDS3BlameScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS3BlameScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS3BlameScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS3BlameScore.Name = "textBoxEPDS3BlameScore";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDS3BlameScore, true);
            this.textBoxEPDS3BlameScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS3BlameScore.TabIndex = 0;
            this.textBoxEPDS3BlameScore.TabStop = false;
            // 
            // panel25
            // 
            this.panel25.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel25.BackColor2 = System.Drawing.Color.White;
            this.panel25.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel25.Controls.Add(this.validatingSleepLabel);
            this.panel25.Controls.Add(this.labelEPDS7SleepProblem);
            this.panel25.Location = new System.Drawing.Point(0, 384);
            this.panel25.Name = "panel25";
            this.panel25.Size = new System.Drawing.Size(144, 48);
            this.panel25.TabIndex = 23;
            // 
            // validatingSleepLabel
            // 
            this.validatingSleepLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingSleepLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingSleepLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingSleepLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingSleepLabel.Location = new System.Drawing.Point(110, 32);
            this.validatingSleepLabel.Name = "validatingSleepLabel";
            this.validatingSleepLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingSleepLabel.TabIndex = 17;
            this.validatingSleepLabel.Text = "A";
            this.validatingSleepLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS7SleepProblem
            // 
            this.labelEPDS7SleepProblem.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS7SleepProblem.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS7SleepProblem.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS7SleepProblem.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS7SleepProblem.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS7SleepProblem.Name = "labelEPDS7SleepProblem";
            this.labelEPDS7SleepProblem.Size = new System.Drawing.Size(120, 40);
            this.labelEPDS7SleepProblem.TabIndex = 0;
            this.labelEPDS7SleepProblem.Text = "7. Været så ked af det, at jeg har haft svært ved at sove";
            // 
            // panel6
            // 
            this.panel6.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel6.BackColor = System.Drawing.Color.White;
            this.panel6.BackColor2 = System.Drawing.Color.White;
            this.panel6.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel6.Controls.Add(this.checkBoxEPDS2JoyAsBefore);
            this.panel6.Controls.Add(this.checkBoxEPDS2JoyNotAsBefore);
            this.panel6.Controls.Add(this.checkBoxEPDS2JoyNotAsUsal);
            this.panel6.Controls.Add(this.checkBoxEPDS2JoyNotAtAll);
            this.panel6.Location = new System.Drawing.Point(144, 128);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(508, 48);
            this.panel6.TabIndex = 9;
            // 
            // checkBoxEPDS2JoyAsBefore
            // 
            this.checkBoxEPDS2JoyAsBefore.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS2JoyAsBefore.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS2JoyAsBefore.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS2JoyAsBefore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS2JoyAsBefore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS2JoyAsBefore.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS2JoyAsBefore.Name = "checkBoxEPDS2JoyAsBefore";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS2JoyAsBefore, true);
            this.checkBoxEPDS2JoyAsBefore.Size = new System.Drawing.Size(185, 16);
            this.checkBoxEPDS2JoyAsBefore.TabIndex = 0;
            this.checkBoxEPDS2JoyAsBefore.Text = "I samme omfang som før";
            this.checkBoxEPDS2JoyAsBefore.UseVisualStyleBackColor = false;
            this.checkBoxEPDS2JoyAsBefore.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS2JoyAsBefore.CheckedChanged += new System.EventHandler(this.checkBoxEPDS2_CheckedChanged);
            // 
            // checkBoxEPDS2JoyNotAsBefore
            // 
            this.checkBoxEPDS2JoyNotAsBefore.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS2JoyNotAsBefore.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS2JoyNotAsBefore.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS2JoyNotAsBefore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS2JoyNotAsBefore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS2JoyNotAsBefore.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS2JoyNotAsBefore.Name = "checkBoxEPDS2JoyNotAsBefore";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS2JoyNotAsBefore, true);
            this.checkBoxEPDS2JoyNotAsBefore.Size = new System.Drawing.Size(199, 16);
            this.checkBoxEPDS2JoyNotAsBefore.TabIndex = 1;
            this.checkBoxEPDS2JoyNotAsBefore.Text = "Ikke helt så meget som før";
            this.checkBoxEPDS2JoyNotAsBefore.UseVisualStyleBackColor = false;
            this.checkBoxEPDS2JoyNotAsBefore.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS2JoyNotAsBefore.CheckedChanged += new System.EventHandler(this.checkBoxEPDS2_CheckedChanged);
            // 
            // checkBoxEPDS2JoyNotAsUsal
            // 
            this.checkBoxEPDS2JoyNotAsUsal.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS2JoyNotAsUsal.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS2JoyNotAsUsal.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS2JoyNotAsUsal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS2JoyNotAsUsal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS2JoyNotAsUsal.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS2JoyNotAsUsal.Name = "checkBoxEPDS2JoyNotAsUsal";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS2JoyNotAsUsal, true);
            this.checkBoxEPDS2JoyNotAsUsal.Size = new System.Drawing.Size(208, 16);
            this.checkBoxEPDS2JoyNotAsUsal.TabIndex = 2;
            this.checkBoxEPDS2JoyNotAsUsal.Text = "Bestemt mindre end jeg plejer";
            this.checkBoxEPDS2JoyNotAsUsal.UseVisualStyleBackColor = false;
            this.checkBoxEPDS2JoyNotAsUsal.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS2JoyNotAsUsal.CheckedChanged += new System.EventHandler(this.checkBoxEPDS2_CheckedChanged);
            // 
            // checkBoxEPDS2JoyNotAtAll
            // 
            this.checkBoxEPDS2JoyNotAtAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS2JoyNotAtAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS2JoyNotAtAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS2JoyNotAtAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS2JoyNotAtAll.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS2JoyNotAtAll.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS2JoyNotAtAll.Name = "checkBoxEPDS2JoyNotAtAll";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS2JoyNotAtAll, true);
            this.checkBoxEPDS2JoyNotAtAll.Size = new System.Drawing.Size(152, 16);
            this.checkBoxEPDS2JoyNotAtAll.TabIndex = 3;
            this.checkBoxEPDS2JoyNotAtAll.Text = "Overhovedet ikke";
            this.checkBoxEPDS2JoyNotAtAll.UseVisualStyleBackColor = false;
            this.checkBoxEPDS2JoyNotAtAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS2JoyNotAtAll.CheckedChanged += new System.EventHandler(this.checkBoxEPDS2_CheckedChanged);
            // 
            // panel23
            // 
            this.panel23.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel23.BackColor = System.Drawing.Color.White;
            this.panel23.BackColor2 = System.Drawing.Color.White;
            this.panel23.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel23.Controls.Add(this.checkBoxEPDS6TooMuchAsUsually);
            this.panel23.Controls.Add(this.checkBoxEPDS6TooMuchSomeTime);
            this.panel23.Controls.Add(this.checkBoxEPDS6TooMuchMostOfTime);
            this.panel23.Controls.Add(this.checkBoxEPDS6TooMuchMostAsUsually);
            this.panel23.Location = new System.Drawing.Point(144, 320);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(508, 64);
            this.panel23.TabIndex = 21;
            // 
            // checkBoxEPDS6TooMuchAsUsually
            // 
            this.checkBoxEPDS6TooMuchAsUsually.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS6TooMuchAsUsually.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS6TooMuchAsUsually.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS6TooMuchAsUsually.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS6TooMuchAsUsually.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS6TooMuchAsUsually.Location = new System.Drawing.Point(242, 40);
            this.checkBoxEPDS6TooMuchAsUsually.Name = "checkBoxEPDS6TooMuchAsUsually";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS6TooMuchAsUsually, true);
            this.checkBoxEPDS6TooMuchAsUsually.Size = new System.Drawing.Size(267, 16);
            this.checkBoxEPDS6TooMuchAsUsually.TabIndex = 3;
            this.checkBoxEPDS6TooMuchAsUsually.Text = "Nej, jeg klarer mig så godt som jeg plejer";
            this.checkBoxEPDS6TooMuchAsUsually.UseVisualStyleBackColor = false;
            this.checkBoxEPDS6TooMuchAsUsually.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS6TooMuchAsUsually.CheckedChanged += new System.EventHandler(this.checkBoxEPDS6_CheckedChanged);
            // 
            // checkBoxEPDS6TooMuchSomeTime
            // 
            this.checkBoxEPDS6TooMuchSomeTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS6TooMuchSomeTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS6TooMuchSomeTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS6TooMuchSomeTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS6TooMuchSomeTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS6TooMuchSomeTime.Location = new System.Drawing.Point(8, 40);
            this.checkBoxEPDS6TooMuchSomeTime.Name = "checkBoxEPDS6TooMuchSomeTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS6TooMuchSomeTime, true);
            this.checkBoxEPDS6TooMuchSomeTime.Size = new System.Drawing.Size(232, 16);
            this.checkBoxEPDS6TooMuchSomeTime.TabIndex = 1;
            this.checkBoxEPDS6TooMuchSomeTime.Text = "Ja, af og til kan jeg ikke klare problemerne";
            this.checkBoxEPDS6TooMuchSomeTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS6TooMuchSomeTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS6TooMuchSomeTime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS6_CheckedChanged);
            // 
            // checkBoxEPDS6TooMuchMostOfTime
            // 
            this.checkBoxEPDS6TooMuchMostOfTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS6TooMuchMostOfTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS6TooMuchMostOfTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS6TooMuchMostOfTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS6TooMuchMostOfTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS6TooMuchMostOfTime.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS6TooMuchMostOfTime.Name = "checkBoxEPDS6TooMuchMostOfTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS6TooMuchMostOfTime, true);
            this.checkBoxEPDS6TooMuchMostOfTime.Size = new System.Drawing.Size(232, 32);
            this.checkBoxEPDS6TooMuchMostOfTime.TabIndex = 0;
            this.checkBoxEPDS6TooMuchMostOfTime.Text = "Ja, det meste af tiden kan jeg ikke klare problemerne";
            this.checkBoxEPDS6TooMuchMostOfTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS6TooMuchMostOfTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS6TooMuchMostOfTime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS6_CheckedChanged);
            // 
            // checkBoxEPDS6TooMuchMostAsUsually
            // 
            this.checkBoxEPDS6TooMuchMostAsUsually.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS6TooMuchMostAsUsually.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS6TooMuchMostAsUsually.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS6TooMuchMostAsUsually.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS6TooMuchMostAsUsually.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS6TooMuchMostAsUsually.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS6TooMuchMostAsUsually.Name = "checkBoxEPDS6TooMuchMostAsUsually";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS6TooMuchMostAsUsually, true);
            this.checkBoxEPDS6TooMuchMostAsUsually.Size = new System.Drawing.Size(233, 32);
            this.checkBoxEPDS6TooMuchMostAsUsually.TabIndex = 2;
            this.checkBoxEPDS6TooMuchMostAsUsually.Text = "Ja, men det meste af tiden har jeg kunnet klare det som jeg plejer";
            this.checkBoxEPDS6TooMuchMostAsUsually.UseVisualStyleBackColor = false;
            this.checkBoxEPDS6TooMuchMostAsUsually.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS6TooMuchMostAsUsually.CheckedChanged += new System.EventHandler(this.checkBoxEPDS6_CheckedChanged);
            // 
            // panel16
            // 
            this.panel16.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel16.BackColor2 = System.Drawing.Color.White;
            this.panel16.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel16.Controls.Add(this.validatingPanicLabel);
            this.panel16.Controls.Add(this.labelEPDS5Panic);
            this.panel16.Location = new System.Drawing.Point(0, 272);
            this.panel16.Name = "panel16";
            this.panel16.Size = new System.Drawing.Size(144, 48);
            this.panel16.TabIndex = 17;
            // 
            // validatingPanicLabel
            // 
            this.validatingPanicLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPanicLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPanicLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPanicLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPanicLabel.Location = new System.Drawing.Point(110, 32);
            this.validatingPanicLabel.Name = "validatingPanicLabel";
            this.validatingPanicLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingPanicLabel.TabIndex = 16;
            this.validatingPanicLabel.Text = "A";
            this.validatingPanicLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS5Panic
            // 
            this.labelEPDS5Panic.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS5Panic.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS5Panic.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS5Panic.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS5Panic.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS5Panic.Name = "labelEPDS5Panic";
            this.labelEPDS5Panic.Size = new System.Drawing.Size(146, 40);
            this.labelEPDS5Panic.TabIndex = 0;
            this.labelEPDS5Panic.Text = "5. Følt mig angst eller panikslagen uden nogen særlig grund";
            // 
            // panel28
            // 
            this.panel28.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel28.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel28.BackColor2 = System.Drawing.Color.White;
            this.panel28.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel28.Controls.Add(this.textBoxEPDS7SleepProblemScore);
            this.panel28.Location = new System.Drawing.Point(652, 384);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(71, 48);
            this.panel28.TabIndex = 25;
            // 
            // textBoxEPDS7SleepProblemScore
            // 
            this.textBoxEPDS7SleepProblemScore.Enabled = false;
            this.textBoxEPDS7SleepProblemScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS7SleepProblemScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS7SleepProblemScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS7SleepProblemScore.Name = "textBoxEPDS7SleepProblemScore";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDS7SleepProblemScore, true);
            this.textBoxEPDS7SleepProblemScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS7SleepProblemScore.TabIndex = 0;
            this.textBoxEPDS7SleepProblemScore.TabStop = false;
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.White;
            this.panel7.BackColor2 = System.Drawing.Color.White;
            this.panel7.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Controls.Add(this.validatingJoyLabel);
            this.panel7.Controls.Add(this.labelEPDS2Joy);
            this.panel7.Location = new System.Drawing.Point(0, 128);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(144, 48);
            this.panel7.TabIndex = 8;
            // 
            // validatingJoyLabel
            // 
            this.validatingJoyLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingJoyLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingJoyLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingJoyLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingJoyLabel.Location = new System.Drawing.Point(110, 26);
            this.validatingJoyLabel.Name = "validatingJoyLabel";
            this.validatingJoyLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingJoyLabel.TabIndex = 18;
            this.validatingJoyLabel.Text = "A";
            this.validatingJoyLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS2Joy
            // 
            this.labelEPDS2Joy.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS2Joy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS2Joy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS2Joy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS2Joy.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS2Joy.Name = "labelEPDS2Joy";
            this.labelEPDS2Joy.Size = new System.Drawing.Size(96, 29);
            this.labelEPDS2Joy.TabIndex = 0;
            this.labelEPDS2Joy.Text = "2. Kunnet se frem til ting med glæde";
            // 
            // panel17
            // 
            this.panel17.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel17.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel17.BackColor2 = System.Drawing.Color.White;
            this.panel17.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel17.Controls.Add(this.textBoxEPDS5PanicScore);
            this.panel17.Location = new System.Drawing.Point(652, 272);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(71, 48);
            this.panel17.TabIndex = 19;
            // 
            // textBoxEPDS5PanicScore
            // 
            this.textBoxEPDS5PanicScore.Enabled = false;
            this.textBoxEPDS5PanicScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS5PanicScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS5PanicScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS5PanicScore.Name = "textBoxEPDS5PanicScore";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDS5PanicScore, true);
            this.textBoxEPDS5PanicScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS5PanicScore.TabIndex = 0;
            this.textBoxEPDS5PanicScore.TabStop = false;
            // 
            // panel10
            // 
            this.panel10.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel10.BackColor = System.Drawing.Color.White;
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel10.Controls.Add(this.textBoxEPDS2JoyScore);
            this.panel10.Location = new System.Drawing.Point(652, 128);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(71, 48);
            this.panel10.TabIndex = 10;
            // 
            // textBoxEPDS2JoyScore
            // 
            this.textBoxEPDS2JoyScore.Enabled = false;
            this.textBoxEPDS2JoyScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS2JoyScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS2JoyScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS2JoyScore.Name = "textBoxEPDS2JoyScore";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDS2JoyScore, true);
            this.textBoxEPDS2JoyScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS2JoyScore.TabIndex = 0;
            this.textBoxEPDS2JoyScore.TabStop = false;
            // 
            // panel29
            // 
            this.panel29.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel29.BackColor = System.Drawing.Color.White;
            this.panel29.BackColor2 = System.Drawing.Color.White;
            this.panel29.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel29.Controls.Add(this.checkBoxEPDS4WorriedNotAtAll);
            this.panel29.Controls.Add(this.checkBoxEPDS4WorriedNever);
            this.panel29.Controls.Add(this.checkBoxEPDS4WorriedSomeTime);
            this.panel29.Controls.Add(this.checkBoxEPDS4WorriedOften);
            this.panel29.Location = new System.Drawing.Point(144, 224);
            this.panel29.Name = "panel29";
            this.panel29.Size = new System.Drawing.Size(508, 48);
            this.panel29.TabIndex = 15;
            // 
            // checkBoxEPDS4WorriedNotAtAll
            // 
            this.checkBoxEPDS4WorriedNotAtAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS4WorriedNotAtAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS4WorriedNotAtAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS4WorriedNotAtAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS4WorriedNotAtAll.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS4WorriedNotAtAll.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS4WorriedNotAtAll.Name = "checkBoxEPDS4WorriedNotAtAll";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS4WorriedNotAtAll, true);
            this.checkBoxEPDS4WorriedNotAtAll.Size = new System.Drawing.Size(160, 16);
            this.checkBoxEPDS4WorriedNotAtAll.TabIndex = 0;
            this.checkBoxEPDS4WorriedNotAtAll.Text = "Nej, overhovedet ikke";
            this.checkBoxEPDS4WorriedNotAtAll.UseVisualStyleBackColor = false;
            this.checkBoxEPDS4WorriedNotAtAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS4WorriedNotAtAll.CheckedChanged += new System.EventHandler(this.checkBoxEPDS4_CheckedChanged);
            // 
            // checkBoxEPDS4WorriedNever
            // 
            this.checkBoxEPDS4WorriedNever.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS4WorriedNever.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS4WorriedNever.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS4WorriedNever.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS4WorriedNever.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS4WorriedNever.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS4WorriedNever.Name = "checkBoxEPDS4WorriedNever";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS4WorriedNever, true);
            this.checkBoxEPDS4WorriedNever.Size = new System.Drawing.Size(112, 16);
            this.checkBoxEPDS4WorriedNever.TabIndex = 1;
            this.checkBoxEPDS4WorriedNever.Text = "Næsten aldrig";
            this.checkBoxEPDS4WorriedNever.UseVisualStyleBackColor = false;
            this.checkBoxEPDS4WorriedNever.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS4WorriedNever.CheckedChanged += new System.EventHandler(this.checkBoxEPDS4_CheckedChanged);
            // 
            // checkBoxEPDS4WorriedSomeTime
            // 
            this.checkBoxEPDS4WorriedSomeTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS4WorriedSomeTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS4WorriedSomeTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS4WorriedSomeTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS4WorriedSomeTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS4WorriedSomeTime.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS4WorriedSomeTime.Name = "checkBoxEPDS4WorriedSomeTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS4WorriedSomeTime, true);
            this.checkBoxEPDS4WorriedSomeTime.Size = new System.Drawing.Size(108, 16);
            this.checkBoxEPDS4WorriedSomeTime.TabIndex = 2;
            this.checkBoxEPDS4WorriedSomeTime.Text = "Ja, af og til";
            this.checkBoxEPDS4WorriedSomeTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS4WorriedSomeTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS4WorriedSomeTime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS4_CheckedChanged);
            // 
            // checkBoxEPDS4WorriedOften
            // 
            this.checkBoxEPDS4WorriedOften.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS4WorriedOften.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS4WorriedOften.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS4WorriedOften.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS4WorriedOften.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS4WorriedOften.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS4WorriedOften.Name = "checkBoxEPDS4WorriedOften";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS4WorriedOften, true);
            this.checkBoxEPDS4WorriedOften.Size = new System.Drawing.Size(96, 16);
            this.checkBoxEPDS4WorriedOften.TabIndex = 3;
            this.checkBoxEPDS4WorriedOften.Text = "Ja, meget ofte";
            this.checkBoxEPDS4WorriedOften.UseVisualStyleBackColor = false;
            this.checkBoxEPDS4WorriedOften.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS4WorriedOften.CheckedChanged += new System.EventHandler(this.checkBoxEPDS4_CheckedChanged);
            // 
            // panel14a
            // 
            this.panel14a.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel14a.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel14a.BackColor2 = System.Drawing.Color.White;
            this.panel14a.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel14a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14a.Controls.Add(this.checkBoxEPDS7SleepproblemYesSometime);
            this.panel14a.Controls.Add(this.checkBoxEPDS7SleepProblemYesVery);
            this.panel14a.Controls.Add(this.checkBoxEPDS7SleepProblemNotAtAll);
            this.panel14a.Controls.Add(this.checkBoxEPDS7SleepProblemHardlyAny);
            this.panel14a.Location = new System.Drawing.Point(144, 384);
            this.panel14a.Name = "panel14a";
            this.panel14a.Size = new System.Drawing.Size(508, 48);
            this.panel14a.TabIndex = 24;
            // 
            // checkBoxEPDS7SleepproblemYesSometime
            // 
            this.checkBoxEPDS7SleepproblemYesSometime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS7SleepproblemYesSometime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS7SleepproblemYesSometime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS7SleepproblemYesSometime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS7SleepproblemYesSometime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS7SleepproblemYesSometime.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS7SleepproblemYesSometime.Name = "checkBoxEPDS7SleepproblemYesSometime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS7SleepproblemYesSometime, true);
            this.checkBoxEPDS7SleepproblemYesSometime.Size = new System.Drawing.Size(88, 16);
            this.checkBoxEPDS7SleepproblemYesSometime.TabIndex = 1;
            this.checkBoxEPDS7SleepproblemYesSometime.Text = "Ja, af og til";
            this.checkBoxEPDS7SleepproblemYesSometime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS7SleepproblemYesSometime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS7SleepproblemYesSometime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS7_CheckedChanged);
            // 
            // checkBoxEPDS7SleepProblemYesVery
            // 
            this.checkBoxEPDS7SleepProblemYesVery.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS7SleepProblemYesVery.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS7SleepProblemYesVery.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS7SleepProblemYesVery.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS7SleepProblemYesVery.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS7SleepProblemYesVery.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS7SleepProblemYesVery.Name = "checkBoxEPDS7SleepProblemYesVery";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS7SleepProblemYesVery, true);
            this.checkBoxEPDS7SleepProblemYesVery.Size = new System.Drawing.Size(104, 16);
            this.checkBoxEPDS7SleepProblemYesVery.TabIndex = 0;
            this.checkBoxEPDS7SleepProblemYesVery.Text = "Ja, meget ofte";
            this.checkBoxEPDS7SleepProblemYesVery.UseVisualStyleBackColor = false;
            this.checkBoxEPDS7SleepProblemYesVery.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS7SleepProblemYesVery.CheckedChanged += new System.EventHandler(this.checkBoxEPDS7_CheckedChanged);
            // 
            // checkBoxEPDS7SleepProblemNotAtAll
            // 
            this.checkBoxEPDS7SleepProblemNotAtAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS7SleepProblemNotAtAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS7SleepProblemNotAtAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS7SleepProblemNotAtAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS7SleepProblemNotAtAll.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS7SleepProblemNotAtAll.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS7SleepProblemNotAtAll.Name = "checkBoxEPDS7SleepProblemNotAtAll";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS7SleepProblemNotAtAll, true);
            this.checkBoxEPDS7SleepProblemNotAtAll.Size = new System.Drawing.Size(152, 16);
            this.checkBoxEPDS7SleepProblemNotAtAll.TabIndex = 3;
            this.checkBoxEPDS7SleepProblemNotAtAll.Text = "Nej, overhovedet ikke";
            this.checkBoxEPDS7SleepProblemNotAtAll.UseVisualStyleBackColor = false;
            this.checkBoxEPDS7SleepProblemNotAtAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS7SleepProblemNotAtAll.CheckedChanged += new System.EventHandler(this.checkBoxEPDS7_CheckedChanged);
            // 
            // checkBoxEPDS7SleepProblemHardlyAny
            // 
            this.checkBoxEPDS7SleepProblemHardlyAny.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS7SleepProblemHardlyAny.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS7SleepProblemHardlyAny.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS7SleepProblemHardlyAny.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS7SleepProblemHardlyAny.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS7SleepProblemHardlyAny.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS7SleepProblemHardlyAny.Name = "checkBoxEPDS7SleepProblemHardlyAny";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS7SleepProblemHardlyAny, true);
            this.checkBoxEPDS7SleepProblemHardlyAny.Size = new System.Drawing.Size(216, 16);
            this.checkBoxEPDS7SleepProblemHardlyAny.TabIndex = 2;
            this.checkBoxEPDS7SleepProblemHardlyAny.Text = "Næsten ikke";
            this.checkBoxEPDS7SleepProblemHardlyAny.UseVisualStyleBackColor = false;
            this.checkBoxEPDS7SleepProblemHardlyAny.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS7SleepProblemHardlyAny.CheckedChanged += new System.EventHandler(this.checkBoxEPDS7_CheckedChanged);
            // 
            // panel2
            // 
            this.panel2.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel2.BackColor2 = System.Drawing.Color.White;
            this.panel2.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Controls.Add(this.textBoxEPDSMumAge);
            this.panel2.Controls.Add(this.labelEPDSMumAge);
            this.panel2.Controls.Add(this.textBoxEPDSChildAge);
            this.panel2.Controls.Add(this.labelEPDSChildAge);
            this.panel2.Controls.Add(this.checkBoxEPDSSecondBorn);
            this.panel2.Controls.Add(this.checkBoxEPDSFirstBorn);
            this.panel2.Controls.Add(this.labelMumAgeUnit);
            this.panel2.Controls.Add(this.labelChildAgeUnit);
            this.panel2.Location = new System.Drawing.Point(144, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(579, 40);
            this.panel2.TabIndex = 1;
            // 
            // textBoxEPDSMumAge
            // 
            this.textBoxEPDSMumAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDSMumAge.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxEPDSMumAge, true);
            this.guiValidator1.SetIsNumber(this.textBoxEPDSMumAge, true);
            this.textBoxEPDSMumAge.Location = new System.Drawing.Point(379, 16);
            this.textBoxEPDSMumAge.Name = "textBoxEPDSMumAge";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDSMumAge, true);
            this.textBoxEPDSMumAge.Size = new System.Drawing.Size(24, 19);
            this.textBoxEPDSMumAge.TabIndex = 3;
            // 
            // labelEPDSMumAge
            // 
            this.labelEPDSMumAge.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSMumAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSMumAge.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSMumAge.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSMumAge.Location = new System.Drawing.Point(265, 19);
            this.labelEPDSMumAge.Name = "labelEPDSMumAge";
            this.labelEPDSMumAge.Size = new System.Drawing.Size(115, 16);
            this.labelEPDSMumAge.TabIndex = 2;
            this.labelEPDSMumAge.Text = "Mor/far/partner, alder";
            // 
            // textBoxEPDSChildAge
            // 
            this.textBoxEPDSChildAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDSChildAge.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.guiValidator1.SetHandleTextChanged(this.textBoxEPDSChildAge, true);
            this.guiValidator1.SetIsNumber(this.textBoxEPDSChildAge, true);
            this.textBoxEPDSChildAge.Location = new System.Drawing.Point(496, 15);
            this.textBoxEPDSChildAge.Name = "textBoxEPDSChildAge";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDSChildAge, true);
            this.textBoxEPDSChildAge.Size = new System.Drawing.Size(24, 19);
            this.textBoxEPDSChildAge.TabIndex = 6;
            // 
            // labelEPDSChildAge
            // 
            this.labelEPDSChildAge.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSChildAge.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSChildAge.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSChildAge.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSChildAge.Location = new System.Drawing.Point(425, 19);
            this.labelEPDSChildAge.Name = "labelEPDSChildAge";
            this.labelEPDSChildAge.Size = new System.Drawing.Size(76, 16);
            this.labelEPDSChildAge.TabIndex = 5;
            this.labelEPDSChildAge.Text = "Barn, alder";
            // 
            // checkBoxEPDSSecondBorn
            // 
            this.checkBoxEPDSSecondBorn.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDSSecondBorn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDSSecondBorn.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBoxEPDSSecondBorn.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDSSecondBorn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDSSecondBorn.Location = new System.Drawing.Point(108, 17);
            this.checkBoxEPDSSecondBorn.Name = "checkBoxEPDSSecondBorn";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDSSecondBorn, true);
            this.checkBoxEPDSSecondBorn.Size = new System.Drawing.Size(77, 16);
            this.checkBoxEPDSSecondBorn.TabIndex = 1;
            this.checkBoxEPDSSecondBorn.Text = "Flere børn";
            this.checkBoxEPDSSecondBorn.UseVisualStyleBackColor = false;
            this.checkBoxEPDSSecondBorn.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDSSecondBorn.CheckedChanged += new System.EventHandler(this.checkBoxEPDSSecondBorn_CheckedChanged);
            // 
            // checkBoxEPDSFirstBorn
            // 
            this.checkBoxEPDSFirstBorn.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDSFirstBorn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDSFirstBorn.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.checkBoxEPDSFirstBorn.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDSFirstBorn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDSFirstBorn.Location = new System.Drawing.Point(8, 16);
            this.checkBoxEPDSFirstBorn.Name = "checkBoxEPDSFirstBorn";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDSFirstBorn, true);
            this.checkBoxEPDSFirstBorn.Size = new System.Drawing.Size(80, 16);
            this.checkBoxEPDSFirstBorn.TabIndex = 0;
            this.checkBoxEPDSFirstBorn.Text = "Første barn";
            this.checkBoxEPDSFirstBorn.UseVisualStyleBackColor = false;
            this.checkBoxEPDSFirstBorn.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDSFirstBorn.CheckedChanged += new System.EventHandler(this.checkBoxEPDSFirstBorn_CheckedChanged);
            // 
            // labelMumAgeUnit
            // 
            this.labelMumAgeUnit.BackColor = System.Drawing.Color.Transparent;
            this.labelMumAgeUnit.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelMumAgeUnit.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelMumAgeUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelMumAgeUnit.Location = new System.Drawing.Point(405, 19);
            this.labelMumAgeUnit.Name = "labelMumAgeUnit";
            this.labelMumAgeUnit.Size = new System.Drawing.Size(16, 16);
            this.labelMumAgeUnit.TabIndex = 4;
            this.labelMumAgeUnit.Text = "år";
            // 
            // labelChildAgeUnit
            // 
            this.labelChildAgeUnit.BackColor = System.Drawing.Color.Transparent;
            this.labelChildAgeUnit.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildAgeUnit.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelChildAgeUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildAgeUnit.Location = new System.Drawing.Point(521, 20);
            this.labelChildAgeUnit.Name = "labelChildAgeUnit";
            this.labelChildAgeUnit.Size = new System.Drawing.Size(31, 16);
            this.labelChildAgeUnit.TabIndex = 7;
            this.labelChildAgeUnit.Text = "Uger";
            // 
            // panel3
            // 
            this.panel3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel3.BackColor2 = System.Drawing.Color.White;
            this.panel3.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Controls.Add(this.validatingGenerelLabel);
            this.panel3.Controls.Add(this.labelEPDSGenerel);
            this.panel3.Location = new System.Drawing.Point(0, 0);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(144, 40);
            this.panel3.TabIndex = 0;
            // 
            // validatingGenerelLabel
            // 
            this.validatingGenerelLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingGenerelLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingGenerelLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingGenerelLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingGenerelLabel.Location = new System.Drawing.Point(110, 0);
            this.validatingGenerelLabel.Name = "validatingGenerelLabel";
            this.validatingGenerelLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingGenerelLabel.TabIndex = 16;
            this.validatingGenerelLabel.Text = "A";
            this.validatingGenerelLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDSGenerel
            // 
            this.labelEPDSGenerel.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSGenerel.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSGenerel.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSGenerel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSGenerel.Location = new System.Drawing.Point(8, 16);
            this.labelEPDSGenerel.Name = "labelEPDSGenerel";
            this.labelEPDSGenerel.Size = new System.Drawing.Size(120, 16);
            this.labelEPDSGenerel.TabIndex = 0;
            this.labelEPDSGenerel.Text = "Generelle oplysninger";
            // 
            // panel30
            // 
            this.panel30.BackColor = System.Drawing.Color.White;
            this.panel30.BackColor2 = System.Drawing.Color.White;
            this.panel30.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel30.Controls.Add(this.validatingWorriedLabel);
            this.panel30.Controls.Add(this.labelEPDS4Worried);
            this.panel30.Location = new System.Drawing.Point(0, 224);
            this.panel30.Name = "panel30";
            this.panel30.Size = new System.Drawing.Size(144, 48);
            this.panel30.TabIndex = 14;
            // 
            // validatingWorriedLabel
            // 
            this.validatingWorriedLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingWorriedLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingWorriedLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingWorriedLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingWorriedLabel.Location = new System.Drawing.Point(110, 32);
            this.validatingWorriedLabel.Name = "validatingWorriedLabel";
            this.validatingWorriedLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingWorriedLabel.TabIndex = 20;
            this.validatingWorriedLabel.Text = "A";
            this.validatingWorriedLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS4Worried
            // 
            this.labelEPDS4Worried.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS4Worried.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS4Worried.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS4Worried.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS4Worried.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS4Worried.Name = "labelEPDS4Worried";
            this.labelEPDS4Worried.Size = new System.Drawing.Size(128, 40);
            this.labelEPDS4Worried.TabIndex = 0;
            this.labelEPDS4Worried.Text = "4. Været anspændt og bekymret uden nogen særlig grund";
            // 
            // panel31
            // 
            this.panel31.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel31.BackColor = System.Drawing.Color.White;
            this.panel31.BackColor2 = System.Drawing.Color.White;
            this.panel31.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel31.Controls.Add(this.textBoxEPDS4WorriedScore);
            this.panel31.Location = new System.Drawing.Point(652, 224);
            this.panel31.Name = "panel31";
            this.panel31.Size = new System.Drawing.Size(71, 48);
            this.panel31.TabIndex = 16;
            // 
            // textBoxEPDS4WorriedScore
            // 
            this.textBoxEPDS4WorriedScore.Enabled = false;
            this.textBoxEPDS4WorriedScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS4WorriedScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS4WorriedScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS4WorriedScore.Name = "textBoxEPDS4WorriedScore";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDS4WorriedScore, true);
            this.textBoxEPDS4WorriedScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS4WorriedScore.TabIndex = 0;
            this.textBoxEPDS4WorriedScore.TabStop = false;
            // 
            // panel20
            // 
            this.panel20.BackColor = System.Drawing.Color.White;
            this.panel20.BackColor2 = System.Drawing.Color.White;
            this.panel20.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel20.Controls.Add(this.validatingTooMuchLabel);
            this.panel20.Controls.Add(this.labelEPDS6TooMuch);
            this.panel20.Location = new System.Drawing.Point(0, 320);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(144, 64);
            this.panel20.TabIndex = 20;
            // 
            // validatingTooMuchLabel
            // 
            this.validatingTooMuchLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingTooMuchLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingTooMuchLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingTooMuchLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingTooMuchLabel.Location = new System.Drawing.Point(110, 40);
            this.validatingTooMuchLabel.Name = "validatingTooMuchLabel";
            this.validatingTooMuchLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingTooMuchLabel.TabIndex = 16;
            this.validatingTooMuchLabel.Text = "A";
            this.validatingTooMuchLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS6TooMuch
            // 
            this.labelEPDS6TooMuch.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS6TooMuch.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS6TooMuch.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS6TooMuch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS6TooMuch.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS6TooMuch.Name = "labelEPDS6TooMuch";
            this.labelEPDS6TooMuch.Size = new System.Drawing.Size(120, 40);
            this.labelEPDS6TooMuch.TabIndex = 0;
            this.labelEPDS6TooMuch.Text = "6. Følt at tingene voksede mig over hovedet";
            // 
            // panel8
            // 
            this.panel8.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.checkBoxEPDS3BlameMostTime);
            this.panel8.Controls.Add(this.checkBoxEPDS3BlameSomeTime);
            this.panel8.Controls.Add(this.checkBoxEPDS3BlameNotOften);
            this.panel8.Controls.Add(this.checkBoxEPDS3BlameNotAtAll);
            this.panel8.Location = new System.Drawing.Point(144, 176);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(508, 48);
            this.panel8.TabIndex = 12;
            // 
            // checkBoxEPDS3BlameMostTime
            // 
            this.checkBoxEPDS3BlameMostTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS3BlameMostTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS3BlameMostTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS3BlameMostTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS3BlameMostTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS3BlameMostTime.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS3BlameMostTime.Name = "checkBoxEPDS3BlameMostTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS3BlameMostTime, true);
            this.checkBoxEPDS3BlameMostTime.Size = new System.Drawing.Size(160, 16);
            this.checkBoxEPDS3BlameMostTime.TabIndex = 0;
            this.checkBoxEPDS3BlameMostTime.Text = "Ja, det meste af tiden";
            this.checkBoxEPDS3BlameMostTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS3BlameMostTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS3BlameMostTime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS3_CheckedChanged);
            // 
            // checkBoxEPDS3BlameSomeTime
            // 
            this.checkBoxEPDS3BlameSomeTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS3BlameSomeTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS3BlameSomeTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS3BlameSomeTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS3BlameSomeTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS3BlameSomeTime.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS3BlameSomeTime.Name = "checkBoxEPDS3BlameSomeTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS3BlameSomeTime, true);
            this.checkBoxEPDS3BlameSomeTime.Size = new System.Drawing.Size(112, 16);
            this.checkBoxEPDS3BlameSomeTime.TabIndex = 1;
            this.checkBoxEPDS3BlameSomeTime.Text = "Ja, somme tider";
            this.checkBoxEPDS3BlameSomeTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS3BlameSomeTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS3BlameSomeTime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS3_CheckedChanged);
            // 
            // checkBoxEPDS3BlameNotOften
            // 
            this.checkBoxEPDS3BlameNotOften.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS3BlameNotOften.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS3BlameNotOften.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS3BlameNotOften.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS3BlameNotOften.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS3BlameNotOften.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS3BlameNotOften.Name = "checkBoxEPDS3BlameNotOften";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS3BlameNotOften, true);
            this.checkBoxEPDS3BlameNotOften.Size = new System.Drawing.Size(136, 16);
            this.checkBoxEPDS3BlameNotOften.TabIndex = 2;
            this.checkBoxEPDS3BlameNotOften.Text = "Ikke særligt ofte";
            this.checkBoxEPDS3BlameNotOften.UseVisualStyleBackColor = false;
            this.checkBoxEPDS3BlameNotOften.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS3BlameNotOften.CheckedChanged += new System.EventHandler(this.checkBoxEPDS3_CheckedChanged);
            // 
            // checkBoxEPDS3BlameNotAtAll
            // 
            this.checkBoxEPDS3BlameNotAtAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS3BlameNotAtAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS3BlameNotAtAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS3BlameNotAtAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS3BlameNotAtAll.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS3BlameNotAtAll.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS3BlameNotAtAll.Name = "checkBoxEPDS3BlameNotAtAll";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS3BlameNotAtAll, true);
            this.checkBoxEPDS3BlameNotAtAll.Size = new System.Drawing.Size(168, 16);
            this.checkBoxEPDS3BlameNotAtAll.TabIndex = 3;
            this.checkBoxEPDS3BlameNotAtAll.Text = "Overhovedet ikke";
            this.checkBoxEPDS3BlameNotAtAll.UseVisualStyleBackColor = false;
            this.checkBoxEPDS3BlameNotAtAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS3BlameNotAtAll.CheckedChanged += new System.EventHandler(this.checkBoxEPDS3_CheckedChanged);
            // 
            // panel22
            // 
            this.panel22.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel22.BackColor = System.Drawing.Color.White;
            this.panel22.BackColor2 = System.Drawing.Color.White;
            this.panel22.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel22.Controls.Add(this.textBoxEPDS6TooMuchScore);
            this.panel22.Location = new System.Drawing.Point(652, 320);
            this.panel22.Name = "panel22";
            this.panel22.Size = new System.Drawing.Size(71, 64);
            this.panel22.TabIndex = 22;
            // 
            // textBoxEPDS6TooMuchScore
            // 
            this.textBoxEPDS6TooMuchScore.Enabled = false;
            this.textBoxEPDS6TooMuchScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS6TooMuchScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS6TooMuchScore.Location = new System.Drawing.Point(16, 24);
            this.textBoxEPDS6TooMuchScore.Name = "textBoxEPDS6TooMuchScore";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDS6TooMuchScore, true);
            this.textBoxEPDS6TooMuchScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS6TooMuchScore.TabIndex = 0;
            this.textBoxEPDS6TooMuchScore.TabStop = false;
            // 
            // panel15
            // 
            this.panel15.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel15.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel15.BackColor2 = System.Drawing.Color.White;
            this.panel15.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel15.Controls.Add(this.checkBoxEPDS5PanicSomeTime);
            this.panel15.Controls.Add(this.checkBoxEPDS5PanicOften);
            this.panel15.Controls.Add(this.checkBoxEPDS5PanicNotAtAll);
            this.panel15.Controls.Add(this.checkBoxEPDS5PanicHardlyNever);
            this.panel15.Location = new System.Drawing.Point(144, 272);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(508, 48);
            this.panel15.TabIndex = 18;
            // 
            // checkBoxEPDS5PanicSomeTime
            // 
            this.checkBoxEPDS5PanicSomeTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS5PanicSomeTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS5PanicSomeTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS5PanicSomeTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS5PanicSomeTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS5PanicSomeTime.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS5PanicSomeTime.Name = "checkBoxEPDS5PanicSomeTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS5PanicSomeTime, true);
            this.checkBoxEPDS5PanicSomeTime.Size = new System.Drawing.Size(88, 16);
            this.checkBoxEPDS5PanicSomeTime.TabIndex = 1;
            this.checkBoxEPDS5PanicSomeTime.Text = "Ja, af og til";
            this.checkBoxEPDS5PanicSomeTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS5PanicSomeTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS5PanicSomeTime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS5_CheckedChanged);
            // 
            // checkBoxEPDS5PanicOften
            // 
            this.checkBoxEPDS5PanicOften.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS5PanicOften.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS5PanicOften.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS5PanicOften.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS5PanicOften.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS5PanicOften.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS5PanicOften.Name = "checkBoxEPDS5PanicOften";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS5PanicOften, true);
            this.checkBoxEPDS5PanicOften.Size = new System.Drawing.Size(72, 16);
            this.checkBoxEPDS5PanicOften.TabIndex = 0;
            this.checkBoxEPDS5PanicOften.Text = "Ja, ofte";
            this.checkBoxEPDS5PanicOften.UseVisualStyleBackColor = false;
            this.checkBoxEPDS5PanicOften.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS5PanicOften.CheckedChanged += new System.EventHandler(this.checkBoxEPDS5_CheckedChanged);
            // 
            // checkBoxEPDS5PanicNotAtAll
            // 
            this.checkBoxEPDS5PanicNotAtAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS5PanicNotAtAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS5PanicNotAtAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS5PanicNotAtAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS5PanicNotAtAll.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS5PanicNotAtAll.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS5PanicNotAtAll.Name = "checkBoxEPDS5PanicNotAtAll";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS5PanicNotAtAll, true);
            this.checkBoxEPDS5PanicNotAtAll.Size = new System.Drawing.Size(152, 16);
            this.checkBoxEPDS5PanicNotAtAll.TabIndex = 3;
            this.checkBoxEPDS5PanicNotAtAll.Text = "Nej, overhovedet ikke";
            this.checkBoxEPDS5PanicNotAtAll.UseVisualStyleBackColor = false;
            this.checkBoxEPDS5PanicNotAtAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS5PanicNotAtAll.CheckedChanged += new System.EventHandler(this.checkBoxEPDS5_CheckedChanged);
            // 
            // checkBoxEPDS5PanicHardlyNever
            // 
            this.checkBoxEPDS5PanicHardlyNever.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS5PanicHardlyNever.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS5PanicHardlyNever.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS5PanicHardlyNever.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS5PanicHardlyNever.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS5PanicHardlyNever.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS5PanicHardlyNever.Name = "checkBoxEPDS5PanicHardlyNever";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS5PanicHardlyNever, true);
            this.checkBoxEPDS5PanicHardlyNever.Size = new System.Drawing.Size(216, 16);
            this.checkBoxEPDS5PanicHardlyNever.TabIndex = 2;
            this.checkBoxEPDS5PanicHardlyNever.Text = "Nej, næsten ikke";
            this.checkBoxEPDS5PanicHardlyNever.UseVisualStyleBackColor = false;
            this.checkBoxEPDS5PanicHardlyNever.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS5PanicHardlyNever.CheckedChanged += new System.EventHandler(this.checkBoxEPDS5_CheckedChanged);
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.validatingBlameLabel);
            this.panel9.Controls.Add(this.labelEPDS3Blame);
            this.panel9.Location = new System.Drawing.Point(0, 176);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(144, 48);
            this.panel9.TabIndex = 11;
            // 
            // validatingBlameLabel
            // 
            this.validatingBlameLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingBlameLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingBlameLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingBlameLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingBlameLabel.Location = new System.Drawing.Point(110, 32);
            this.validatingBlameLabel.Name = "validatingBlameLabel";
            this.validatingBlameLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingBlameLabel.TabIndex = 19;
            this.validatingBlameLabel.Text = "A";
            this.validatingBlameLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS3Blame
            // 
            this.labelEPDS3Blame.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS3Blame.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS3Blame.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS3Blame.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS3Blame.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS3Blame.Name = "labelEPDS3Blame";
            this.labelEPDS3Blame.Size = new System.Drawing.Size(112, 40);
            this.labelEPDS3Blame.TabIndex = 0;
            this.labelEPDS3Blame.Text = "3. Unødigt bebrejdet mig selv, når ting ikke gik som de skulle";
            // 
            // panel1
            // 
            this.panel1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel1.BackColor2 = System.Drawing.Color.White;
            this.panel1.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.textBoxEPDS9UnhappyScore);
            this.panel1.Location = new System.Drawing.Point(652, 480);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(71, 48);
            this.panel1.TabIndex = 31;
            // 
            // textBoxEPDS9UnhappyScore
            // 
            this.textBoxEPDS9UnhappyScore.Enabled = false;
            this.textBoxEPDS9UnhappyScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS9UnhappyScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS9UnhappyScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS9UnhappyScore.Name = "textBoxEPDS9UnhappyScore";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDS9UnhappyScore, true);
            this.textBoxEPDS9UnhappyScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS9UnhappyScore.TabIndex = 0;
            this.textBoxEPDS9UnhappyScore.TabStop = false;
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel4.BackColor2 = System.Drawing.Color.White;
            this.panel4.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel4.Controls.Add(this.validatingUnhappyLabel);
            this.panel4.Controls.Add(this.labelEPDS9Unhappy);
            this.panel4.Location = new System.Drawing.Point(0, 480);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(144, 48);
            this.panel4.TabIndex = 29;
            // 
            // validatingUnhappyLabel
            // 
            this.validatingUnhappyLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingUnhappyLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingUnhappyLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingUnhappyLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingUnhappyLabel.Location = new System.Drawing.Point(110, 24);
            this.validatingUnhappyLabel.Name = "validatingUnhappyLabel";
            this.validatingUnhappyLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingUnhappyLabel.TabIndex = 16;
            this.validatingUnhappyLabel.Text = "A";
            this.validatingUnhappyLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS9Unhappy
            // 
            this.labelEPDS9Unhappy.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS9Unhappy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS9Unhappy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS9Unhappy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS9Unhappy.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS9Unhappy.Name = "labelEPDS9Unhappy";
            this.labelEPDS9Unhappy.Size = new System.Drawing.Size(112, 24);
            this.labelEPDS9Unhappy.TabIndex = 0;
            this.labelEPDS9Unhappy.Text = "9. Været så ulykkelig, at jeg har grædt";
            // 
            // panel5
            // 
            this.panel5.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel5.BackColor2 = System.Drawing.Color.White;
            this.panel5.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel5.Controls.Add(this.checkBoxEPDS9UnhappySometime);
            this.panel5.Controls.Add(this.checkBoxEPDS9UnhappyOften);
            this.panel5.Controls.Add(this.checkBoxEPDS9UnhappyNotAtAll);
            this.panel5.Controls.Add(this.checkBoxEPDS9UnhappyMostTime);
            this.panel5.Location = new System.Drawing.Point(144, 480);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(508, 48);
            this.panel5.TabIndex = 30;
            // 
            // checkBoxEPDS9UnhappySometime
            // 
            this.checkBoxEPDS9UnhappySometime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS9UnhappySometime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS9UnhappySometime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS9UnhappySometime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS9UnhappySometime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS9UnhappySometime.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS9UnhappySometime.Name = "checkBoxEPDS9UnhappySometime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS9UnhappySometime, true);
            this.checkBoxEPDS9UnhappySometime.Size = new System.Drawing.Size(96, 16);
            this.checkBoxEPDS9UnhappySometime.TabIndex = 2;
            this.checkBoxEPDS9UnhappySometime.Text = "Ja, af og til";
            this.checkBoxEPDS9UnhappySometime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS9UnhappySometime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS9UnhappySometime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS9_CheckedChanged);
            // 
            // checkBoxEPDS9UnhappyOften
            // 
            this.checkBoxEPDS9UnhappyOften.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS9UnhappyOften.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS9UnhappyOften.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS9UnhappyOften.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS9UnhappyOften.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS9UnhappyOften.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS9UnhappyOften.Name = "checkBoxEPDS9UnhappyOften";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS9UnhappyOften, true);
            this.checkBoxEPDS9UnhappyOften.Size = new System.Drawing.Size(112, 16);
            this.checkBoxEPDS9UnhappyOften.TabIndex = 1;
            this.checkBoxEPDS9UnhappyOften.Text = "Ja, temmelig ofte";
            this.checkBoxEPDS9UnhappyOften.UseVisualStyleBackColor = false;
            this.checkBoxEPDS9UnhappyOften.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS9UnhappyOften.CheckedChanged += new System.EventHandler(this.checkBoxEPDS9_CheckedChanged);
            // 
            // checkBoxEPDS9UnhappyNotAtAll
            // 
            this.checkBoxEPDS9UnhappyNotAtAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS9UnhappyNotAtAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS9UnhappyNotAtAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS9UnhappyNotAtAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS9UnhappyNotAtAll.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS9UnhappyNotAtAll.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS9UnhappyNotAtAll.Name = "checkBoxEPDS9UnhappyNotAtAll";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS9UnhappyNotAtAll, true);
            this.checkBoxEPDS9UnhappyNotAtAll.Size = new System.Drawing.Size(177, 16);
            this.checkBoxEPDS9UnhappyNotAtAll.TabIndex = 3;
            this.checkBoxEPDS9UnhappyNotAtAll.Text = "Nej, overhovedet ikke";
            this.checkBoxEPDS9UnhappyNotAtAll.UseVisualStyleBackColor = false;
            this.checkBoxEPDS9UnhappyNotAtAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS9UnhappyNotAtAll.CheckedChanged += new System.EventHandler(this.checkBoxEPDS9_CheckedChanged);
            // 
            // checkBoxEPDS9UnhappyMostTime
            // 
            this.checkBoxEPDS9UnhappyMostTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS9UnhappyMostTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS9UnhappyMostTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS9UnhappyMostTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS9UnhappyMostTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS9UnhappyMostTime.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS9UnhappyMostTime.Name = "checkBoxEPDS9UnhappyMostTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS9UnhappyMostTime, true);
            this.checkBoxEPDS9UnhappyMostTime.Size = new System.Drawing.Size(120, 16);
            this.checkBoxEPDS9UnhappyMostTime.TabIndex = 0;
            this.checkBoxEPDS9UnhappyMostTime.Text = "Ja, for det meste";
            this.checkBoxEPDS9UnhappyMostTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS9UnhappyMostTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS9UnhappyMostTime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS9_CheckedChanged);
            // 
            // panel11
            // 
            this.panel11.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.panel11.BackColor = System.Drawing.Color.White;
            this.panel11.BackColor2 = System.Drawing.Color.White;
            this.panel11.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel11.Controls.Add(this.textBoxEPDS8SadScore);
            this.panel11.Location = new System.Drawing.Point(652, 432);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(71, 48);
            this.panel11.TabIndex = 28;
            // 
            // textBoxEPDS8SadScore
            // 
            this.textBoxEPDS8SadScore.Enabled = false;
            this.textBoxEPDS8SadScore.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxEPDS8SadScore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxEPDS8SadScore.Location = new System.Drawing.Point(16, 16);
            this.textBoxEPDS8SadScore.Name = "textBoxEPDS8SadScore";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxEPDS8SadScore, true);
            this.textBoxEPDS8SadScore.Size = new System.Drawing.Size(40, 19);
            this.textBoxEPDS8SadScore.TabIndex = 0;
            this.textBoxEPDS8SadScore.TabStop = false;
            // 
            // panel13
            // 
            this.panel13.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel13.BackColor = System.Drawing.Color.White;
            this.panel13.BackColor2 = System.Drawing.Color.White;
            this.panel13.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel13.Controls.Add(this.checkBoxEPDS8SadSometime);
            this.panel13.Controls.Add(this.checkBoxEPDS8SadOften);
            this.panel13.Controls.Add(this.checkBoxEPDS8SadNotAtAll);
            this.panel13.Controls.Add(this.checkBoxEPDS8SadMostOfTime);
            this.panel13.Location = new System.Drawing.Point(144, 432);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(508, 48);
            this.panel13.TabIndex = 27;
            // 
            // checkBoxEPDS8SadSometime
            // 
            this.checkBoxEPDS8SadSometime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS8SadSometime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS8SadSometime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS8SadSometime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS8SadSometime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS8SadSometime.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS8SadSometime.Name = "checkBoxEPDS8SadSometime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS8SadSometime, true);
            this.checkBoxEPDS8SadSometime.Size = new System.Drawing.Size(96, 16);
            this.checkBoxEPDS8SadSometime.TabIndex = 2;
            this.checkBoxEPDS8SadSometime.Text = "Næsten ikke";
            this.checkBoxEPDS8SadSometime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS8SadSometime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS8SadSometime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS8_CheckedChanged);
            // 
            // checkBoxEPDS8SadOften
            // 
            this.checkBoxEPDS8SadOften.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS8SadOften.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS8SadOften.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS8SadOften.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS8SadOften.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS8SadOften.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS8SadOften.Name = "checkBoxEPDS8SadOften";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS8SadOften, true);
            this.checkBoxEPDS8SadOften.Size = new System.Drawing.Size(112, 16);
            this.checkBoxEPDS8SadOften.TabIndex = 1;
            this.checkBoxEPDS8SadOften.Text = "Ja, temmelig ofte";
            this.checkBoxEPDS8SadOften.UseVisualStyleBackColor = false;
            this.checkBoxEPDS8SadOften.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS8SadOften.CheckedChanged += new System.EventHandler(this.checkBoxEPDS8_CheckedChanged);
            // 
            // checkBoxEPDS8SadNotAtAll
            // 
            this.checkBoxEPDS8SadNotAtAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS8SadNotAtAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS8SadNotAtAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS8SadNotAtAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS8SadNotAtAll.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS8SadNotAtAll.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS8SadNotAtAll.Name = "checkBoxEPDS8SadNotAtAll";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS8SadNotAtAll, true);
            this.checkBoxEPDS8SadNotAtAll.Size = new System.Drawing.Size(168, 16);
            this.checkBoxEPDS8SadNotAtAll.TabIndex = 3;
            this.checkBoxEPDS8SadNotAtAll.Text = "Nej, overhovedet ikke";
            this.checkBoxEPDS8SadNotAtAll.UseVisualStyleBackColor = false;
            this.checkBoxEPDS8SadNotAtAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS8SadNotAtAll.CheckedChanged += new System.EventHandler(this.checkBoxEPDS8_CheckedChanged);
            // 
            // checkBoxEPDS8SadMostOfTime
            // 
            this.checkBoxEPDS8SadMostOfTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS8SadMostOfTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS8SadMostOfTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS8SadMostOfTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS8SadMostOfTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS8SadMostOfTime.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS8SadMostOfTime.Name = "checkBoxEPDS8SadMostOfTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS8SadMostOfTime, true);
            this.checkBoxEPDS8SadMostOfTime.Size = new System.Drawing.Size(120, 16);
            this.checkBoxEPDS8SadMostOfTime.TabIndex = 0;
            this.checkBoxEPDS8SadMostOfTime.Text = "Ja, for det meste";
            this.checkBoxEPDS8SadMostOfTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS8SadMostOfTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS8SadMostOfTime.CheckedChanged += new System.EventHandler(this.checkBoxEPDS8_CheckedChanged);
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.White;
            this.panel14.BackColor2 = System.Drawing.Color.White;
            this.panel14.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14.Controls.Add(this.validatingSadLabel);
            this.panel14.Controls.Add(this.labelEPDS8Sad);
            this.panel14.Location = new System.Drawing.Point(0, 432);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(144, 48);
            this.panel14.TabIndex = 26;
            // 
            // validatingSadLabel
            // 
            this.validatingSadLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingSadLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingSadLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingSadLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingSadLabel.Location = new System.Drawing.Point(110, 24);
            this.validatingSadLabel.Name = "validatingSadLabel";
            this.validatingSadLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingSadLabel.TabIndex = 16;
            this.validatingSadLabel.Text = "A";
            this.validatingSadLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS8Sad
            // 
            this.labelEPDS8Sad.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS8Sad.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS8Sad.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS8Sad.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS8Sad.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS8Sad.Name = "labelEPDS8Sad";
            this.labelEPDS8Sad.Size = new System.Drawing.Size(104, 29);
            this.labelEPDS8Sad.TabIndex = 0;
            this.labelEPDS8Sad.Text = "8. Været trist eller elendig til mode";
            // 
            // panel27
            // 
            this.panel27.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel27.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel27.BackColor2 = System.Drawing.Color.White;
            this.panel27.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel27.Controls.Add(this.checkBoxEPDS1LaughAsBefore);
            this.panel27.Controls.Add(this.checkBoxEPDS1LaughNotAsBefore);
            this.panel27.Controls.Add(this.checkBoxEPDS1LaughNotAsUsally);
            this.panel27.Controls.Add(this.checkBoxEPDS1LaughNotAtAll);
            this.panel27.Location = new System.Drawing.Point(144, 80);
            this.panel27.Name = "panel27";
            this.panel27.Size = new System.Drawing.Size(508, 48);
            this.panel27.TabIndex = 6;
            // 
            // checkBoxEPDS1LaughAsBefore
            // 
            this.checkBoxEPDS1LaughAsBefore.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS1LaughAsBefore.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS1LaughAsBefore.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS1LaughAsBefore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS1LaughAsBefore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS1LaughAsBefore.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEPDS1LaughAsBefore.Name = "checkBoxEPDS1LaughAsBefore";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS1LaughAsBefore, true);
            this.checkBoxEPDS1LaughAsBefore.Size = new System.Drawing.Size(185, 16);
            this.checkBoxEPDS1LaughAsBefore.TabIndex = 0;
            this.checkBoxEPDS1LaughAsBefore.Text = "I samme omfang som før";
            this.checkBoxEPDS1LaughAsBefore.UseVisualStyleBackColor = false;
            this.checkBoxEPDS1LaughAsBefore.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS1LaughAsBefore.CheckedChanged += new System.EventHandler(this.checkBoxEPDS1_CheckedChanged);
            // 
            // checkBoxEPDS1LaughNotAsBefore
            // 
            this.checkBoxEPDS1LaughNotAsBefore.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS1LaughNotAsBefore.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS1LaughNotAsBefore.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS1LaughNotAsBefore.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS1LaughNotAsBefore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS1LaughNotAsBefore.Location = new System.Drawing.Point(8, 24);
            this.checkBoxEPDS1LaughNotAsBefore.Name = "checkBoxEPDS1LaughNotAsBefore";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS1LaughNotAsBefore, true);
            this.checkBoxEPDS1LaughNotAsBefore.Size = new System.Drawing.Size(185, 16);
            this.checkBoxEPDS1LaughNotAsBefore.TabIndex = 1;
            this.checkBoxEPDS1LaughNotAsBefore.Text = "Ikke helt så meget som før";
            this.checkBoxEPDS1LaughNotAsBefore.UseVisualStyleBackColor = false;
            this.checkBoxEPDS1LaughNotAsBefore.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS1LaughNotAsBefore.CheckedChanged += new System.EventHandler(this.checkBoxEPDS1_CheckedChanged);
            // 
            // checkBoxEPDS1LaughNotAsUsally
            // 
            this.checkBoxEPDS1LaughNotAsUsally.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS1LaughNotAsUsally.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS1LaughNotAsUsally.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS1LaughNotAsUsally.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS1LaughNotAsUsally.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS1LaughNotAsUsally.Location = new System.Drawing.Point(242, 8);
            this.checkBoxEPDS1LaughNotAsUsally.Name = "checkBoxEPDS1LaughNotAsUsally";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS1LaughNotAsUsally, true);
            this.checkBoxEPDS1LaughNotAsUsally.Size = new System.Drawing.Size(240, 16);
            this.checkBoxEPDS1LaughNotAsUsally.TabIndex = 2;
            this.checkBoxEPDS1LaughNotAsUsally.Text = "Bestemt ikke så meget som jeg plejer";
            this.checkBoxEPDS1LaughNotAsUsally.UseVisualStyleBackColor = false;
            this.checkBoxEPDS1LaughNotAsUsally.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS1LaughNotAsUsally.CheckedChanged += new System.EventHandler(this.checkBoxEPDS1_CheckedChanged);
            // 
            // checkBoxEPDS1LaughNotAtAll
            // 
            this.checkBoxEPDS1LaughNotAtAll.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS1LaughNotAtAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS1LaughNotAtAll.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS1LaughNotAtAll.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS1LaughNotAtAll.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS1LaughNotAtAll.Location = new System.Drawing.Point(242, 24);
            this.checkBoxEPDS1LaughNotAtAll.Name = "checkBoxEPDS1LaughNotAtAll";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS1LaughNotAtAll, true);
            this.checkBoxEPDS1LaughNotAtAll.Size = new System.Drawing.Size(187, 16);
            this.checkBoxEPDS1LaughNotAtAll.TabIndex = 3;
            this.checkBoxEPDS1LaughNotAtAll.Text = "Overhovedet ikke";
            this.checkBoxEPDS1LaughNotAtAll.UseVisualStyleBackColor = false;
            this.checkBoxEPDS1LaughNotAtAll.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEPDS1LaughNotAtAll.CheckedChanged += new System.EventHandler(this.checkBoxEPDS1_CheckedChanged);
            // 
            // panel32
            // 
            this.panel32.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel32.BackColor2 = System.Drawing.Color.White;
            this.panel32.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel32.Controls.Add(this.validatingLaughLabel);
            this.panel32.Controls.Add(this.labelEPDS1Laugh);
            this.panel32.Location = new System.Drawing.Point(0, 80);
            this.panel32.Name = "panel32";
            this.panel32.Size = new System.Drawing.Size(144, 48);
            this.panel32.TabIndex = 5;
            // 
            // validatingLaughLabel
            // 
            this.validatingLaughLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingLaughLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingLaughLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingLaughLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingLaughLabel.Location = new System.Drawing.Point(110, 18);
            this.validatingLaughLabel.Name = "validatingLaughLabel";
            this.validatingLaughLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingLaughLabel.TabIndex = 17;
            this.validatingLaughLabel.Text = "A";
            this.validatingLaughLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelEPDS1Laugh
            // 
            this.labelEPDS1Laugh.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDS1Laugh.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDS1Laugh.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDS1Laugh.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDS1Laugh.Location = new System.Drawing.Point(8, 8);
            this.labelEPDS1Laugh.Name = "labelEPDS1Laugh";
            this.labelEPDS1Laugh.Size = new System.Drawing.Size(128, 40);
            this.labelEPDS1Laugh.TabIndex = 0;
            this.labelEPDS1Laugh.Text = "1. Kunnet le og se tingene fra den humoristiske side";
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.label1);
            this.panelBottom.Controls.Add(this.buttonctrlEPDSSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 672);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(723, 48);
            this.panelBottom.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(8, 8);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(304, 16);
            this.label1.TabIndex = 0;
            this.label1.Text = "Ref.: Edinburgh skalaen, (Cox, Holden, Sagovsky)";
            // 
            // buttonctrlEPDSSave
            // 
            this.buttonctrlEPDSSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonctrlEPDSSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonctrlEPDSSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonctrlEPDSSave.Enabled = false;
            this.buttonctrlEPDSSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonctrlEPDSSave.Location = new System.Drawing.Point(627, 16);
            this.buttonctrlEPDSSave.Name = "buttonctrlEPDSSave";
            this.buttonctrlEPDSSave.Size = new System.Drawing.Size(88, 20);
            this.buttonctrlEPDSSave.TabIndex = 1;
            this.buttonctrlEPDSSave.Text = "&Gem";
            this.buttonctrlEPDSSave.UseVisualStyleBackColor = false;
            this.buttonctrlEPDSSave.Click += new System.EventHandler(this.buttonctrlEPDSSchemaSave_Click);
            // 
            // panelTopEPDSSchema
            // 
            this.panelTopEPDSSchema.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.panelTopEPDSSchema.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelTopEPDSSchema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelTopEPDSSchema.Controls.Add(this.btnChangeCpr);
            this.panelTopEPDSSchema.Controls.Add(this.labelChildNameValue);
            this.panelTopEPDSSchema.Controls.Add(this.labelChildName);
            this.panelTopEPDSSchema.Controls.Add(this.labelCprValue);
            this.panelTopEPDSSchema.Controls.Add(this.labelCpr);
            this.panelTopEPDSSchema.Controls.Add(this.checkBoxEPDS3rdTime);
            this.panelTopEPDSSchema.Controls.Add(this.validatingPresentLabel);
            this.panelTopEPDSSchema.Controls.Add(this.simpleDateTimePickerEPDSVisitationondate);
            this.panelTopEPDSSchema.Controls.Add(this.labelctrEPDSVisitCreator);
            this.panelTopEPDSSchema.Controls.Add(this.labelEPDSCreateDate);
            this.panelTopEPDSSchema.Controls.Add(this.labelEPDSVisitCreatorValue);
            this.panelTopEPDSSchema.Controls.Add(this.checkBoxEPDS2ndTime);
            this.panelTopEPDSSchema.Controls.Add(this.checkBoxEPDS1stTime);
            this.panelTopEPDSSchema.Controls.Add(this.labelEPDSVisitationPresent);
            this.panelTopEPDSSchema.Controls.Add(this.labelEPDSVisitationdate);
            this.panelTopEPDSSchema.Controls.Add(this.labelEPDSVisitCreateDateValue);
            this.panelTopEPDSSchema.Controls.Add(this.labelEPDSMorsPhysicalBehaviour);
            this.panelTopEPDSSchema.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTopEPDSSchema.Location = new System.Drawing.Point(0, 0);
            this.panelTopEPDSSchema.Name = "panelTopEPDSSchema";
            this.panelTopEPDSSchema.Size = new System.Drawing.Size(723, 48);
            this.panelTopEPDSSchema.TabIndex = 0;
            // 
            // btnChangeCpr
            // 
            this.btnChangeCpr.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.btnChangeCpr.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.btnChangeCpr.DialogResult = System.Windows.Forms.DialogResult.None;
            this.btnChangeCpr.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.btnChangeCpr.Location = new System.Drawing.Point(659, 4);
            this.btnChangeCpr.Name = "btnChangeCpr";
            this.btnChangeCpr.Size = new System.Drawing.Size(53, 20);
            this.btnChangeCpr.TabIndex = 2;
            this.btnChangeCpr.Text = "Lave om";
            this.btnChangeCpr.UseVisualStyleBackColor = false;
            this.btnChangeCpr.Visible = false;
            // 
            // labelChildNameValue
            // 
            this.labelChildNameValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelChildNameValue.BackColor = System.Drawing.Color.Transparent;
            this.labelChildNameValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildNameValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelChildNameValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildNameValue.Location = new System.Drawing.Point(572, 26);
            this.labelChildNameValue.Name = "labelChildNameValue";
            this.labelChildNameValue.Size = new System.Drawing.Size(129, 16);
            this.labelChildNameValue.TabIndex = 21;
            this.labelChildNameValue.Text = "1234567890";
            // 
            // labelChildName
            // 
            this.labelChildName.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelChildName.BackColor = System.Drawing.Color.Transparent;
            this.labelChildName.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildName.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelChildName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildName.Location = new System.Drawing.Point(538, 26);
            this.labelChildName.Name = "labelChildName";
            this.labelChildName.Size = new System.Drawing.Size(32, 16);
            this.labelChildName.TabIndex = 20;
            this.labelChildName.Text = "Navn";
            this.labelChildName.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelCprValue
            // 
            this.labelCprValue.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelCprValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCprValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCprValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCprValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCprValue.Location = new System.Drawing.Point(579, 8);
            this.labelCprValue.Name = "labelCprValue";
            this.labelCprValue.Size = new System.Drawing.Size(129, 16);
            this.labelCprValue.TabIndex = 19;
            this.labelCprValue.Text = "XXXXXX-XXXX";
            // 
            // labelCpr
            // 
            this.labelCpr.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.labelCpr.BackColor = System.Drawing.Color.Transparent;
            this.labelCpr.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCpr.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCpr.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCpr.Location = new System.Drawing.Point(526, 8);
            this.labelCpr.Name = "labelCpr";
            this.labelCpr.Size = new System.Drawing.Size(54, 16);
            this.labelCpr.TabIndex = 18;
            this.labelCpr.Text = "CPR-nr.";
            this.labelCpr.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // checkBoxEPDS3rdTime
            // 
            this.checkBoxEPDS3rdTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS3rdTime.Enabled = false;
            this.checkBoxEPDS3rdTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS3rdTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS3rdTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS3rdTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS3rdTime.Location = new System.Drawing.Point(456, 24);
            this.checkBoxEPDS3rdTime.Name = "checkBoxEPDS3rdTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS3rdTime, true);
            this.checkBoxEPDS3rdTime.Size = new System.Drawing.Size(64, 16);
            this.checkBoxEPDS3rdTime.TabIndex = 17;
            this.checkBoxEPDS3rdTime.Text = "3. gang";
            this.checkBoxEPDS3rdTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS3rdTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // validatingPresentLabel
            // 
            this.validatingPresentLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPresentLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPresentLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPresentLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPresentLabel.Location = new System.Drawing.Point(163, 24);
            this.validatingPresentLabel.Name = "validatingPresentLabel";
            this.validatingPresentLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingPresentLabel.TabIndex = 16;
            this.validatingPresentLabel.Text = "A";
            this.validatingPresentLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // simpleDateTimePickerEPDSVisitationondate
            // 
            this.simpleDateTimePickerEPDSVisitationondate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerEPDSVisitationondate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerEPDSVisitationondate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerEPDSVisitationondate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerEPDSVisitationondate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerEPDSVisitationondate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerEPDSVisitationondate.FourDigitYear = false;
            this.simpleDateTimePickerEPDSVisitationondate.Location = new System.Drawing.Point(88, 24);
            this.simpleDateTimePickerEPDSVisitationondate.Name = "simpleDateTimePickerEPDSVisitationondate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerEPDSVisitationondate, true);
            this.simpleDateTimePickerEPDSVisitationondate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerEPDSVisitationondate.TabIndex = 6;
            this.simpleDateTimePickerEPDSVisitationondate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelctrEPDSVisitCreator
            // 
            this.labelctrEPDSVisitCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelctrEPDSVisitCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelctrEPDSVisitCreator.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelctrEPDSVisitCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelctrEPDSVisitCreator.Location = new System.Drawing.Point(388, 8);
            this.labelctrEPDSVisitCreator.Name = "labelctrEPDSVisitCreator";
            this.labelctrEPDSVisitCreator.Size = new System.Drawing.Size(28, 16);
            this.labelctrEPDSVisitCreator.TabIndex = 3;
            this.labelctrEPDSVisitCreator.Text = "Af";
            // 
            // labelEPDSCreateDate
            // 
            this.labelEPDSCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSCreateDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSCreateDate.Location = new System.Drawing.Point(236, 8);
            this.labelEPDSCreateDate.Name = "labelEPDSCreateDate";
            this.labelEPDSCreateDate.Size = new System.Drawing.Size(72, 16);
            this.labelEPDSCreateDate.TabIndex = 1;
            this.labelEPDSCreateDate.Text = "Opret dato";
            // 
            // labelEPDSVisitCreatorValue
            // 
            this.labelEPDSVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSVisitCreatorValue.Location = new System.Drawing.Point(420, 8);
            this.labelEPDSVisitCreatorValue.Name = "labelEPDSVisitCreatorValue";
            this.labelEPDSVisitCreatorValue.Size = new System.Drawing.Size(73, 16);
            this.labelEPDSVisitCreatorValue.TabIndex = 4;
            this.labelEPDSVisitCreatorValue.Text = "Login-navn";
            // 
            // checkBoxEPDS2ndTime
            // 
            this.checkBoxEPDS2ndTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS2ndTime.Enabled = false;
            this.checkBoxEPDS2ndTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS2ndTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS2ndTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS2ndTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS2ndTime.Location = new System.Drawing.Point(391, 24);
            this.checkBoxEPDS2ndTime.Name = "checkBoxEPDS2ndTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS2ndTime, true);
            this.checkBoxEPDS2ndTime.Size = new System.Drawing.Size(64, 16);
            this.checkBoxEPDS2ndTime.TabIndex = 9;
            this.checkBoxEPDS2ndTime.Text = "2. gang";
            this.checkBoxEPDS2ndTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS2ndTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxEPDS1stTime
            // 
            this.checkBoxEPDS1stTime.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEPDS1stTime.Enabled = false;
            this.checkBoxEPDS1stTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEPDS1stTime.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEPDS1stTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxEPDS1stTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEPDS1stTime.Location = new System.Drawing.Point(319, 24);
            this.checkBoxEPDS1stTime.Name = "checkBoxEPDS1stTime";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEPDS1stTime, true);
            this.checkBoxEPDS1stTime.Size = new System.Drawing.Size(66, 16);
            this.checkBoxEPDS1stTime.TabIndex = 8;
            this.checkBoxEPDS1stTime.Text = "1. gang";
            this.checkBoxEPDS1stTime.UseVisualStyleBackColor = false;
            this.checkBoxEPDS1stTime.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelEPDSVisitationPresent
            // 
            this.labelEPDSVisitationPresent.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSVisitationPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSVisitationPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSVisitationPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSVisitationPresent.Location = new System.Drawing.Point(207, 24);
            this.labelEPDSVisitationPresent.Name = "labelEPDSVisitationPresent";
            this.labelEPDSVisitationPresent.Size = new System.Drawing.Size(120, 16);
            this.labelEPDSVisitationPresent.TabIndex = 7;
            this.labelEPDSVisitationPresent.Text = "Skemaet udfyldes for";
            // 
            // labelEPDSVisitationdate
            // 
            this.labelEPDSVisitationdate.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSVisitationdate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSVisitationdate.Location = new System.Drawing.Point(8, 24);
            this.labelEPDSVisitationdate.Name = "labelEPDSVisitationdate";
            this.labelEPDSVisitationdate.Size = new System.Drawing.Size(88, 16);
            this.labelEPDSVisitationdate.TabIndex = 5;
            this.labelEPDSVisitationdate.Text = "Besøgsdato";
            // 
            // labelEPDSVisitCreateDateValue
            // 
            this.labelEPDSVisitCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSVisitCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSVisitCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSVisitCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSVisitCreateDateValue.Location = new System.Drawing.Point(308, 8);
            this.labelEPDSVisitCreateDateValue.Name = "labelEPDSVisitCreateDateValue";
            this.labelEPDSVisitCreateDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelEPDSVisitCreateDateValue.TabIndex = 2;
            this.labelEPDSVisitCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelEPDSMorsPhysicalBehaviour
            // 
            this.labelEPDSMorsPhysicalBehaviour.BackColor = System.Drawing.Color.Transparent;
            this.labelEPDSMorsPhysicalBehaviour.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEPDSMorsPhysicalBehaviour.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelEPDSMorsPhysicalBehaviour.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEPDSMorsPhysicalBehaviour.Location = new System.Drawing.Point(8, 8);
            this.labelEPDSMorsPhysicalBehaviour.Name = "labelEPDSMorsPhysicalBehaviour";
            this.labelEPDSMorsPhysicalBehaviour.Size = new System.Drawing.Size(216, 16);
            this.labelEPDSMorsPhysicalBehaviour.TabIndex = 0;
            this.labelEPDSMorsPhysicalBehaviour.Text = "EPDS - Mors/fars/partners psykiske tilstand";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // EPDSSchemaControl
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTopEPDSSchema);
            this.Name = "EPDSSchemaControl";
            this.Size = new System.Drawing.Size(723, 720);
            this.panelMid.ResumeLayout(false);
            this.panelEPDSDetail.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.ePDSErrorProvider)).EndInit();
            this.panel37.ResumeLayout(false);
            this.panel37.PerformLayout();
            this.panel38.ResumeLayout(false);
            this.panel39.ResumeLayout(false);
            this.panel39.PerformLayout();
            this.panel34.ResumeLayout(false);
            this.panel34.PerformLayout();
            this.panel35.ResumeLayout(false);
            this.panel36.ResumeLayout(false);
            this.panel33.ResumeLayout(false);
            this.panel33.PerformLayout();
            this.panel21.ResumeLayout(false);
            this.panel19.ResumeLayout(false);
            this.panel26.ResumeLayout(false);
            this.panel18.ResumeLayout(false);
            this.panel12.ResumeLayout(false);
            this.panel12.PerformLayout();
            this.panel25.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel23.ResumeLayout(false);
            this.panel16.ResumeLayout(false);
            this.panel28.ResumeLayout(false);
            this.panel28.PerformLayout();
            this.panel7.ResumeLayout(false);
            this.panel17.ResumeLayout(false);
            this.panel17.PerformLayout();
            this.panel10.ResumeLayout(false);
            this.panel10.PerformLayout();
            this.panel29.ResumeLayout(false);
            this.panel14a.ResumeLayout(false);
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.panel3.ResumeLayout(false);
            this.panel30.ResumeLayout(false);
            this.panel31.ResumeLayout(false);
            this.panel31.PerformLayout();
            this.panel20.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel22.ResumeLayout(false);
            this.panel22.PerformLayout();
            this.panel15.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel4.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel11.ResumeLayout(false);
            this.panel11.PerformLayout();
            this.panel13.ResumeLayout(false);
            this.panel14.ResumeLayout(false);
            this.panel27.ResumeLayout(false);
            this.panel32.ResumeLayout(false);
            this.panelBottom.ResumeLayout(false);
            this.panelTopEPDSSchema.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
