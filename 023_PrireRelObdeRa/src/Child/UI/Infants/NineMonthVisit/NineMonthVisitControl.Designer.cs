namespace PrireRel.ObdeRa.Child.UI.Infants.NineMonthVisit {
    using System;

    public class NineMonthVisitControl : System.Windows.Forms.UserControl {

        #region properties

        private PrireRel.ObdeRa.Controls.Panel panellBottom;

        private System.Windows.Forms.Panel panellMid;
        private PrireRel.ObdeRa.Controls.Panel panellTop;
        private PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerVisitationdate;
        private PrireRel.ObdeRa.Controls.Button buttonSave;
        private System.Windows.Forms.ErrorProvider errorProvider;
        private PrireRel.ObdeRa.Controls.Label labelTitle;
        private System.Windows.Forms.Panel panelDetail;
        private PrireRel.ObdeRa.Controls.Panel panel19;
        private PrireRel.ObdeRa.Controls.Label labelCommunicate;
        private PrireRel.ObdeRa.Controls.Panel panel16;
        private PrireRel.ObdeRa.Controls.Label labelLanguageContact;
        private PrireRel.ObdeRa.Controls.Panel panel13;
        private PrireRel.ObdeRa.Controls.Label labelSenses;
        private PrireRel.ObdeRa.Controls.Panel panel10;
        private PrireRel.ObdeRa.Controls.Label labelCoordinate;
        private PrireRel.ObdeRa.Controls.Panel panel9;
        private PrireRel.ObdeRa.Controls.Label labelAttachmentIndicators;
        private PrireRel.ObdeRa.Controls.Panel panel3;
        private PrireRel.ObdeRa.Controls.Label labelIndicators;
        private PrireRel.ObdeRa.Controls.Panel panel7;
        private PrireRel.ObdeRa.Controls.Label labelAttachment;
        private PrireRel.ObdeRa.Controls.Panel panel4;
        private PrireRel.ObdeRa.Controls.Label labelEmpathy;
        private PrireRel.ObdeRa.Controls.Panel panel6;
        private PrireRel.ObdeRa.Controls.Label labelEmpathyIndicators;
        private PrireRel.ObdeRa.Controls.Panel panel2;
        private PrireRel.ObdeRa.Controls.Panel panel8;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAttachmentCan;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAttachmentCannotYet;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAttachmentCanWithHelp;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxAttachmentCanAlmost;
        private PrireRel.ObdeRa.Controls.Panel panel1;
        private PrireRel.ObdeRa.Controls.Label labelInstruction;
        private PrireRel.ObdeRa.Controls.Panel panel21;
        private PrireRel.ObdeRa.Controls.Label labelCommunicateIndicators;
        private PrireRel.ObdeRa.Controls.Panel panel18;
        private PrireRel.ObdeRa.Controls.Label labelLanguageIndicators;
        private PrireRel.ObdeRa.Controls.Panel panel20;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCommunicateCan;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCommunicateCannotYet;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCommunicateCanWithHelp;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCommunicateCanAlmost;
        private PrireRel.ObdeRa.Controls.Panel panel17;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLanguageCan;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLanguageCannotYet;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLanguageCanWithHelp;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxLanguageCanAlmost;
        private PrireRel.ObdeRa.Controls.Panel panel15;
        private PrireRel.ObdeRa.Controls.Label labelSensesIndicators;
        private PrireRel.ObdeRa.Controls.Panel panel12;
        private PrireRel.ObdeRa.Controls.Label labelCoordinateIndicators;
        private PrireRel.ObdeRa.Controls.Panel panel14;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSensesCan;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSensesCannotYet;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSensesCanWithHelp;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxSensesCanAlmost;
        private PrireRel.ObdeRa.Controls.Panel panel11;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCoordinateCan;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCoordinateCannotYet;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCoordinateCanWithHelp;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxCoordinateCanAlmost;
        private PrireRel.ObdeRa.Controls.Panel panel5;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxEmpathyCan;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxEmpathyCannotYet;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxEmpathyCanWithHelp;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxEmpathyCanAlmost;
        private PrireRel.ObdeRa.Controls.Label labelCreator;
        private PrireRel.ObdeRa.Controls.Label labelCreateDate;
        private PrireRel.ObdeRa.Controls.Label labelCreatorValue;
        private PrireRel.ObdeRa.Controls.CheckBox checkBoxOthersPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxFatherPresent;
        internal PrireRel.ObdeRa.Controls.CheckBox checkBoxMotherPresent;
        private PrireRel.ObdeRa.Controls.Label labelPresent;
        private PrireRel.ObdeRa.Controls.Label labelCreateDateValue;
        private PrireRel.ObdeRa.Controls.Label validationLabelEmpathy;
        private PrireRel.ObdeRa.Controls.Label validationLabelCommunicate;
        private PrireRel.ObdeRa.Controls.Label validationLabelLanguage;
        private PrireRel.ObdeRa.Controls.Label validationLabelSenses;
        private PrireRel.ObdeRa.Controls.Label validationLabelCoordinate;
        private PrireRel.ObdeRa.Controls.Label validationLabelAttachment;
        private PrireRel.Controls.Panel panelSocialDevelopmentHeading;
        private PrireRel.Controls.Panel panelLanguageDevelopmentHeading;
        private PrireRel.Controls.Panel panelBodyAndMovementHeading;
        private PrireRel.Controls.Label labelSocialDevelopmentHeading;
        private PrireRel.Controls.Label labelLanguageDevelopmentHeading;
        private PrireRel.Controls.Label labelBodyAndMovementHeading;
        private PrireRel.ObdeRa.Controls.Label labelVisitationdate;
        private PrireRel.ObdeRa.Controls.Label validationLabelPresence;
        private System.ComponentModel.IContainer components;

        private static log4net.ILog log = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        #endregion

        #region public methods

        internal event EventHandler Save;
        internal event EventHandler ContentChanged;

        #endregion

        #region constructor and destructor

        public NineMonthVisitControl() : base() {
            InitializeComponent();
            setValidatingLabels();
        }

        protected override void Dispose( bool disposing ) {
            if( disposing ) {
                if(components != null) {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }
        
        #endregion

        #region Component Designer generated code

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(NineMonthVisitControl));
            this.panellMid = new System.Windows.Forms.Panel();
            this.panelDetail = new System.Windows.Forms.Panel();
            this.panelBodyAndMovementHeading = new PrireRel.Controls.Panel();
            this.labelBodyAndMovementHeading = new PrireRel.Controls.Label();
            this.panelLanguageDevelopmentHeading = new PrireRel.Controls.Panel();
            this.labelLanguageDevelopmentHeading = new PrireRel.Controls.Label();
            this.panelSocialDevelopmentHeading = new PrireRel.Controls.Panel();
            this.labelSocialDevelopmentHeading = new PrireRel.Controls.Label();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCommunicateIndicators = new PrireRel.ObdeRa.Controls.Label();
            this.panel18 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelLanguageIndicators = new PrireRel.ObdeRa.Controls.Label();
            this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxCommunicateCan = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxCommunicateCannotYet = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxCommunicateCanWithHelp = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxCommunicateCanAlmost = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel17 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxLanguageCan = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxLanguageCannotYet = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxLanguageCanWithHelp = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxLanguageCanAlmost = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel15 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelSensesIndicators = new PrireRel.ObdeRa.Controls.Label();
            this.panel12 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelCoordinateIndicators = new PrireRel.ObdeRa.Controls.Label();
            this.panel14 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxSensesCan = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSensesCannotYet = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSensesCanWithHelp = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxSensesCanAlmost = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel11 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxCoordinateCan = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxCoordinateCannotYet = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxCoordinateCanWithHelp = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxCoordinateCanAlmost = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel19 = new PrireRel.ObdeRa.Controls.Panel();
            this.validationLabelCommunicate = new PrireRel.ObdeRa.Controls.Label();
            this.labelCommunicate = new PrireRel.ObdeRa.Controls.Label();
            this.panel16 = new PrireRel.ObdeRa.Controls.Panel();
            this.validationLabelLanguage = new PrireRel.ObdeRa.Controls.Label();
            this.labelLanguageContact = new PrireRel.ObdeRa.Controls.Label();
            this.panel13 = new PrireRel.ObdeRa.Controls.Panel();
            this.validationLabelSenses = new PrireRel.ObdeRa.Controls.Label();
            this.labelSenses = new PrireRel.ObdeRa.Controls.Label();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.validationLabelCoordinate = new PrireRel.ObdeRa.Controls.Label();
            this.labelCoordinate = new PrireRel.ObdeRa.Controls.Label();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelAttachmentIndicators = new PrireRel.ObdeRa.Controls.Label();
            this.panel3 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelIndicators = new PrireRel.ObdeRa.Controls.Label();
            this.panel7 = new PrireRel.ObdeRa.Controls.Panel();
            this.validationLabelAttachment = new PrireRel.ObdeRa.Controls.Label();
            this.labelAttachment = new PrireRel.ObdeRa.Controls.Label();
            this.panel4 = new PrireRel.ObdeRa.Controls.Panel();
            this.validationLabelEmpathy = new PrireRel.ObdeRa.Controls.Label();
            this.labelEmpathy = new PrireRel.ObdeRa.Controls.Label();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxEmpathyCan = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEmpathyCannotYet = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEmpathyCanWithHelp = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxEmpathyCanAlmost = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel6 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelEmpathyIndicators = new PrireRel.ObdeRa.Controls.Label();
            this.panel2 = new PrireRel.ObdeRa.Controls.Panel();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxAttachmentCan = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxAttachmentCannotYet = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxAttachmentCanWithHelp = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxAttachmentCanAlmost = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel1 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelInstruction = new PrireRel.ObdeRa.Controls.Label();
            this.errorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.panellBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.panellTop = new PrireRel.ObdeRa.Controls.Panel();
            this.validationLabelPresence = new PrireRel.ObdeRa.Controls.Label();
            this.labelVisitationdate = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreator = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelPresent = new PrireRel.ObdeRa.Controls.Label();
            this.labelCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            this.simpleDateTimePickerVisitationdate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelTitle = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panellMid.SuspendLayout();
            this.panelDetail.SuspendLayout();
            this.panelBodyAndMovementHeading.SuspendLayout();
            this.panelLanguageDevelopmentHeading.SuspendLayout();
            this.panelSocialDevelopmentHeading.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panel18.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel17.SuspendLayout();
            this.panel15.SuspendLayout();
            this.panel12.SuspendLayout();
            this.panel14.SuspendLayout();
            this.panel11.SuspendLayout();
            this.panel19.SuspendLayout();
            this.panel16.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel3.SuspendLayout();
            this.panel7.SuspendLayout();
            this.panel4.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).BeginInit();
            this.panellBottom.SuspendLayout();
            this.panellTop.SuspendLayout();
            this.SuspendLayout();
            // 
            // panellMid
            // 
            this.panellMid.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panellMid.Controls.Add(this.panelDetail);
            this.panellMid.Location = new System.Drawing.Point(0, 56);
            this.panellMid.Name = "panellMid";
            this.panellMid.Size = new System.Drawing.Size(680, 478);
            this.panellMid.TabIndex = 1;
            // 
            // panelDetail
            // 
            this.panelDetail.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panelDetail.AutoScroll = true;
            this.panelDetail.AutoScrollMinSize = new System.Drawing.Size(675, 464);
            this.panelDetail.Controls.Add(this.panelBodyAndMovementHeading);
            this.panelDetail.Controls.Add(this.panelLanguageDevelopmentHeading);
            this.panelDetail.Controls.Add(this.panelSocialDevelopmentHeading);
            this.panelDetail.Controls.Add(this.panel21);
            this.panelDetail.Controls.Add(this.panel18);
            this.panelDetail.Controls.Add(this.panel20);
            this.panelDetail.Controls.Add(this.panel17);
            this.panelDetail.Controls.Add(this.panel15);
            this.panelDetail.Controls.Add(this.panel12);
            this.panelDetail.Controls.Add(this.panel14);
            this.panelDetail.Controls.Add(this.panel11);
            this.panelDetail.Controls.Add(this.panel19);
            this.panelDetail.Controls.Add(this.panel16);
            this.panelDetail.Controls.Add(this.panel13);
            this.panelDetail.Controls.Add(this.panel10);
            this.panelDetail.Controls.Add(this.panel9);
            this.panelDetail.Controls.Add(this.panel3);
            this.panelDetail.Controls.Add(this.panel7);
            this.panelDetail.Controls.Add(this.panel4);
            this.panelDetail.Controls.Add(this.panel5);
            this.panelDetail.Controls.Add(this.panel6);
            this.panelDetail.Controls.Add(this.panel2);
            this.panelDetail.Controls.Add(this.panel8);
            this.panelDetail.Controls.Add(this.panel1);
            this.panelDetail.Location = new System.Drawing.Point(0, 0);
            this.panelDetail.Name = "panelDetail";
            this.panelDetail.Size = new System.Drawing.Size(680, 475);
            this.panelDetail.TabIndex = 1;
            // 
            // panelBodyAndMovementHeading
            // 
            this.panelBodyAndMovementHeading.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panelBodyAndMovementHeading.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.panelBodyAndMovementHeading.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelBodyAndMovementHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBodyAndMovementHeading.Controls.Add(this.labelBodyAndMovementHeading);
            this.panelBodyAndMovementHeading.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.panelBodyAndMovementHeading.Location = new System.Drawing.Point(0, 183);
            this.panelBodyAndMovementHeading.Name = "panelBodyAndMovementHeading";
            this.panelBodyAndMovementHeading.Size = new System.Drawing.Size(669, 16);
            this.panelBodyAndMovementHeading.TabIndex = 33;
            // 
            // labelBodyAndMovementHeading
            // 
            this.labelBodyAndMovementHeading.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.labelBodyAndMovementHeading.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelBodyAndMovementHeading.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelBodyAndMovementHeading.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelBodyAndMovementHeading.Location = new System.Drawing.Point(161, 1);
            this.labelBodyAndMovementHeading.Name = "labelBodyAndMovementHeading";
            this.labelBodyAndMovementHeading.Size = new System.Drawing.Size(152, 14);
            this.labelBodyAndMovementHeading.TabIndex = 33;
            this.labelBodyAndMovementHeading.Text = "Krop og bevægelse";
            // 
            // panelLanguageDevelopmentHeading
            // 
            this.panelLanguageDevelopmentHeading.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panelLanguageDevelopmentHeading.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.panelLanguageDevelopmentHeading.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelLanguageDevelopmentHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelLanguageDevelopmentHeading.Controls.Add(this.labelLanguageDevelopmentHeading);
            this.panelLanguageDevelopmentHeading.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.panelLanguageDevelopmentHeading.Location = new System.Drawing.Point(0, 354);
            this.panelLanguageDevelopmentHeading.Name = "panelLanguageDevelopmentHeading";
            this.panelLanguageDevelopmentHeading.Size = new System.Drawing.Size(669, 16);
            this.panelLanguageDevelopmentHeading.TabIndex = 32;
            // 
            // labelLanguageDevelopmentHeading
            // 
            this.labelLanguageDevelopmentHeading.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.labelLanguageDevelopmentHeading.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelLanguageDevelopmentHeading.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelLanguageDevelopmentHeading.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelLanguageDevelopmentHeading.Location = new System.Drawing.Point(161, 1);
            this.labelLanguageDevelopmentHeading.Name = "labelLanguageDevelopmentHeading";
            this.labelLanguageDevelopmentHeading.Size = new System.Drawing.Size(195, 14);
            this.labelLanguageDevelopmentHeading.TabIndex = 32;
            this.labelLanguageDevelopmentHeading.Text = "Sproglig udvikling";
            // 
            // panelSocialDevelopmentHeading
            // 
            this.panelSocialDevelopmentHeading.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panelSocialDevelopmentHeading.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.panelSocialDevelopmentHeading.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panelSocialDevelopmentHeading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelSocialDevelopmentHeading.Controls.Add(this.labelSocialDevelopmentHeading);
            this.panelSocialDevelopmentHeading.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.panelSocialDevelopmentHeading.Location = new System.Drawing.Point(0, 41);
            this.panelSocialDevelopmentHeading.Name = "panelSocialDevelopmentHeading";
            this.panelSocialDevelopmentHeading.Size = new System.Drawing.Size(669, 16);
            this.panelSocialDevelopmentHeading.TabIndex = 31;
            // 
            // labelSocialDevelopmentHeading
            // 
            this.labelSocialDevelopmentHeading.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.labelSocialDevelopmentHeading.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.labelSocialDevelopmentHeading.Font = new System.Drawing.Font("Verdana", 8F);
            this.labelSocialDevelopmentHeading.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSocialDevelopmentHeading.Location = new System.Drawing.Point(162, 1);
            this.labelSocialDevelopmentHeading.Name = "labelSocialDevelopmentHeading";
            this.labelSocialDevelopmentHeading.Size = new System.Drawing.Size(315, 14);
            this.labelSocialDevelopmentHeading.TabIndex = 31;
            this.labelSocialDevelopmentHeading.Text = "Barnets personlige og sociale udvikling";
            // 
            // panel21
            // 
            this.panel21.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel21.BackColor = System.Drawing.Color.White;
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Controls.Add(this.labelCommunicateIndicators);
            this.panel21.Location = new System.Drawing.Point(410, 423);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(270, 59);
            this.panel21.TabIndex = 30;
            // 
            // labelCommunicateIndicators
            // 
            this.labelCommunicateIndicators.BackColor = System.Drawing.Color.Transparent;
            this.labelCommunicateIndicators.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCommunicateIndicators.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCommunicateIndicators.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCommunicateIndicators.Location = new System.Drawing.Point(3, 6);
            this.labelCommunicateIndicators.Name = "labelCommunicateIndicators";
            this.labelCommunicateIndicators.Size = new System.Drawing.Size(266, 47);
            this.labelCommunicateIndicators.TabIndex = 1;
            this.labelCommunicateIndicators.Text = "- er i dialog med andre med lyde og ord\r\n- giver respons på kropsudtryk og stemmens betoning";
            // 
            // panel18
            // 
            this.panel18.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel18.BackColor = System.Drawing.Color.White;
            this.panel18.BackColor2 = System.Drawing.Color.White;
            this.panel18.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel18.Controls.Add(this.labelLanguageIndicators);
            this.panel18.Location = new System.Drawing.Point(410, 370);
            this.panel18.Name = "panel18";
            this.panel18.Size = new System.Drawing.Size(270, 53);
            this.panel18.TabIndex = 29;
            // 
            // labelLanguageIndicators
            // 
            this.labelLanguageIndicators.BackColor = System.Drawing.Color.Transparent;
            this.labelLanguageIndicators.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLanguageIndicators.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelLanguageIndicators.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLanguageIndicators.Location = new System.Drawing.Point(3, 6);
            this.labelLanguageIndicators.Name = "labelLanguageIndicators";
            this.labelLanguageIndicators.Size = new System.Drawing.Size(266, 40);
            this.labelLanguageIndicators.TabIndex = 1;
            this.labelLanguageIndicators.Text = "- peger, rækker ud og skubber hen til\r\n- ler, klapper, siger lyde og enkelte ord\r\n- giver og tager genstande";
            // 
            // panel20
            // 
            this.panel20.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel20.BackColor2 = System.Drawing.Color.White;
            this.panel20.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel20.Controls.Add(this.checkBoxCommunicateCan);
            this.panel20.Controls.Add(this.checkBoxCommunicateCannotYet);
            this.panel20.Controls.Add(this.checkBoxCommunicateCanWithHelp);
            this.panel20.Controls.Add(this.checkBoxCommunicateCanAlmost);
            this.panel20.Location = new System.Drawing.Point(160, 423);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(250, 59);
            this.panel20.TabIndex = 7;
            // 
            // checkBoxCommunicateCan
            // 
            this.checkBoxCommunicateCan.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCommunicateCan.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCommunicateCan.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCommunicateCan.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCommunicateCan.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCommunicateCan.Location = new System.Drawing.Point(130, 31);
            this.checkBoxCommunicateCan.Name = "checkBoxCommunicateCan";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCommunicateCan, true);
            this.checkBoxCommunicateCan.Size = new System.Drawing.Size(88, 18);
            this.checkBoxCommunicateCan.TabIndex = 27;
            this.checkBoxCommunicateCan.Text = "Kan";
            this.checkBoxCommunicateCan.UseVisualStyleBackColor = false;
            this.checkBoxCommunicateCan.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCommunicateCan.CheckedChanged += new System.EventHandler(this.checkBoxCommunicateCan_CheckedChanged);
            // 
            // checkBoxCommunicateCannotYet
            // 
            this.checkBoxCommunicateCannotYet.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCommunicateCannotYet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCommunicateCannotYet.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCommunicateCannotYet.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCommunicateCannotYet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCommunicateCannotYet.Location = new System.Drawing.Point(8, 8);
            this.checkBoxCommunicateCannotYet.Name = "checkBoxCommunicateCannotYet";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCommunicateCannotYet, true);
            this.checkBoxCommunicateCannotYet.Size = new System.Drawing.Size(116, 16);
            this.checkBoxCommunicateCannotYet.TabIndex = 24;
            this.checkBoxCommunicateCannotYet.Text = "Kan ikke endnu";
            this.checkBoxCommunicateCannotYet.UseVisualStyleBackColor = false;
            this.checkBoxCommunicateCannotYet.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCommunicateCannotYet.CheckedChanged += new System.EventHandler(this.checkBoxCommunicateCannotYet_CheckedChanged);
            // 
            // checkBoxCommunicateCanWithHelp
            // 
            this.checkBoxCommunicateCanWithHelp.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCommunicateCanWithHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCommunicateCanWithHelp.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCommunicateCanWithHelp.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCommunicateCanWithHelp.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCommunicateCanWithHelp.Location = new System.Drawing.Point(130, 7);
            this.checkBoxCommunicateCanWithHelp.Name = "checkBoxCommunicateCanWithHelp";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCommunicateCanWithHelp, true);
            this.checkBoxCommunicateCanWithHelp.Size = new System.Drawing.Size(116, 16);
            this.checkBoxCommunicateCanWithHelp.TabIndex = 25;
            this.checkBoxCommunicateCanWithHelp.Text = "Kan med hjælp";
            this.checkBoxCommunicateCanWithHelp.UseVisualStyleBackColor = false;
            this.checkBoxCommunicateCanWithHelp.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCommunicateCanWithHelp.CheckedChanged += new System.EventHandler(this.checkBoxCommunicateCanWithHelp_CheckedChanged);
            // 
            // checkBoxCommunicateCanAlmost
            // 
            this.checkBoxCommunicateCanAlmost.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCommunicateCanAlmost.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCommunicateCanAlmost.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCommunicateCanAlmost.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCommunicateCanAlmost.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCommunicateCanAlmost.Location = new System.Drawing.Point(8, 32);
            this.checkBoxCommunicateCanAlmost.Name = "checkBoxCommunicateCanAlmost";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCommunicateCanAlmost, true);
            this.checkBoxCommunicateCanAlmost.Size = new System.Drawing.Size(88, 16);
            this.checkBoxCommunicateCanAlmost.TabIndex = 26;
            this.checkBoxCommunicateCanAlmost.Text = "Kan næsten";
            this.checkBoxCommunicateCanAlmost.UseVisualStyleBackColor = false;
            this.checkBoxCommunicateCanAlmost.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCommunicateCanAlmost.CheckedChanged += new System.EventHandler(this.checkBoxCommunicateCanAlmost_CheckedChanged);
            // 
            // panel17
            // 
            this.panel17.BackColor = System.Drawing.Color.White;
            this.panel17.BackColor2 = System.Drawing.Color.White;
            this.panel17.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel17.Controls.Add(this.checkBoxLanguageCan);
            this.panel17.Controls.Add(this.checkBoxLanguageCannotYet);
            this.panel17.Controls.Add(this.checkBoxLanguageCanWithHelp);
            this.panel17.Controls.Add(this.checkBoxLanguageCanAlmost);
            this.panel17.Location = new System.Drawing.Point(160, 370);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(250, 53);
            this.panel17.TabIndex = 6;
            // 
            // checkBoxLanguageCan
            // 
            this.checkBoxLanguageCan.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLanguageCan.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLanguageCan.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxLanguageCan.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLanguageCan.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLanguageCan.Location = new System.Drawing.Point(130, 31);
            this.checkBoxLanguageCan.Name = "checkBoxLanguageCan";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLanguageCan, true);
            this.checkBoxLanguageCan.Size = new System.Drawing.Size(88, 18);
            this.checkBoxLanguageCan.TabIndex = 23;
            this.checkBoxLanguageCan.Text = "Kan";
            this.checkBoxLanguageCan.UseVisualStyleBackColor = false;
            this.checkBoxLanguageCan.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLanguageCan.CheckedChanged += new System.EventHandler(this.checkBoxLanguageCan_CheckedChanged);
            // 
            // checkBoxLanguageCannotYet
            // 
            this.checkBoxLanguageCannotYet.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLanguageCannotYet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLanguageCannotYet.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxLanguageCannotYet.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLanguageCannotYet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLanguageCannotYet.Location = new System.Drawing.Point(8, 8);
            this.checkBoxLanguageCannotYet.Name = "checkBoxLanguageCannotYet";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLanguageCannotYet, true);
            this.checkBoxLanguageCannotYet.Size = new System.Drawing.Size(116, 16);
            this.checkBoxLanguageCannotYet.TabIndex = 20;
            this.checkBoxLanguageCannotYet.Text = "Kan ikke endnu";
            this.checkBoxLanguageCannotYet.UseVisualStyleBackColor = false;
            this.checkBoxLanguageCannotYet.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLanguageCannotYet.CheckedChanged += new System.EventHandler(this.checkBoxLanguageCannotYet_CheckedChanged);
            // 
            // checkBoxLanguageCanWithHelp
            // 
            this.checkBoxLanguageCanWithHelp.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLanguageCanWithHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLanguageCanWithHelp.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxLanguageCanWithHelp.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLanguageCanWithHelp.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLanguageCanWithHelp.Location = new System.Drawing.Point(130, 7);
            this.checkBoxLanguageCanWithHelp.Name = "checkBoxLanguageCanWithHelp";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLanguageCanWithHelp, true);
            this.checkBoxLanguageCanWithHelp.Size = new System.Drawing.Size(116, 16);
            this.checkBoxLanguageCanWithHelp.TabIndex = 21;
            this.checkBoxLanguageCanWithHelp.Text = "Kan med hjælp";
            this.checkBoxLanguageCanWithHelp.UseVisualStyleBackColor = false;
            this.checkBoxLanguageCanWithHelp.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLanguageCanWithHelp.CheckedChanged += new System.EventHandler(this.checkBoxLanguageCanWithHelp_CheckedChanged);
            // 
            // checkBoxLanguageCanAlmost
            // 
            this.checkBoxLanguageCanAlmost.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxLanguageCanAlmost.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxLanguageCanAlmost.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxLanguageCanAlmost.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxLanguageCanAlmost.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxLanguageCanAlmost.Location = new System.Drawing.Point(8, 32);
            this.checkBoxLanguageCanAlmost.Name = "checkBoxLanguageCanAlmost";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxLanguageCanAlmost, true);
            this.checkBoxLanguageCanAlmost.Size = new System.Drawing.Size(88, 16);
            this.checkBoxLanguageCanAlmost.TabIndex = 22;
            this.checkBoxLanguageCanAlmost.Text = "Kan næsten";
            this.checkBoxLanguageCanAlmost.UseVisualStyleBackColor = false;
            this.checkBoxLanguageCanAlmost.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxLanguageCanAlmost.CheckedChanged += new System.EventHandler(this.checkBoxLanguageCanAlmost_CheckedChanged);
            // 
            // panel15
            // 
            this.panel15.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel15.BackColor = System.Drawing.Color.White;
            this.panel15.BackColor2 = System.Drawing.Color.White;
            this.panel15.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel15.Controls.Add(this.labelSensesIndicators);
            this.panel15.Location = new System.Drawing.Point(410, 273);
            this.panel15.Name = "panel15";
            this.panel15.Size = new System.Drawing.Size(270, 81);
            this.panel15.TabIndex = 26;
            // 
            // labelSensesIndicators
            // 
            this.labelSensesIndicators.BackColor = System.Drawing.Color.Transparent;
            this.labelSensesIndicators.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSensesIndicators.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSensesIndicators.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSensesIndicators.Location = new System.Drawing.Point(3, 6);
            this.labelSensesIndicators.Name = "labelSensesIndicators";
            this.labelSensesIndicators.Size = new System.Drawing.Size(266, 74);
            this.labelSensesIndicators.TabIndex = 1;
            this.labelSensesIndicators.Text = resources.GetString("labelSensesIndicators.Text");
            this.labelSensesIndicators.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel12
            // 
            this.panel12.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel12.BackColor = System.Drawing.Color.White;
            this.panel12.BackColor2 = System.Drawing.Color.White;
            this.panel12.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel12.Controls.Add(this.labelCoordinateIndicators);
            this.panel12.Location = new System.Drawing.Point(410, 199);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(270, 74);
            this.panel12.TabIndex = 25;
            // 
            // labelCoordinateIndicators
            // 
            this.labelCoordinateIndicators.BackColor = System.Drawing.Color.Transparent;
            this.labelCoordinateIndicators.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCoordinateIndicators.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCoordinateIndicators.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCoordinateIndicators.Location = new System.Drawing.Point(3, 6);
            this.labelCoordinateIndicators.Name = "labelCoordinateIndicators";
            this.labelCoordinateIndicators.Size = new System.Drawing.Size(266, 65);
            this.labelCoordinateIndicators.TabIndex = 1;
            this.labelCoordinateIndicators.Text = "- står på begge ben og bærer sin egen vægt \r\n- går med støtte, skubber sig af sted eller kravler \r\n- sidder uden støtte og tager fra med hænderne, når det vælter om på siden";
            this.labelCoordinateIndicators.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel14
            // 
            this.panel14.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel14.BackColor2 = System.Drawing.Color.White;
            this.panel14.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel14.Controls.Add(this.checkBoxSensesCan);
            this.panel14.Controls.Add(this.checkBoxSensesCannotYet);
            this.panel14.Controls.Add(this.checkBoxSensesCanWithHelp);
            this.panel14.Controls.Add(this.checkBoxSensesCanAlmost);
            this.panel14.Location = new System.Drawing.Point(160, 273);
            this.panel14.Name = "panel14";
            this.panel14.Size = new System.Drawing.Size(250, 81);
            this.panel14.TabIndex = 5;
            // 
            // checkBoxSensesCan
            // 
            this.checkBoxSensesCan.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSensesCan.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSensesCan.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSensesCan.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxSensesCan.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSensesCan.Location = new System.Drawing.Point(130, 31);
            this.checkBoxSensesCan.Name = "checkBoxSensesCan";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSensesCan, true);
            this.checkBoxSensesCan.Size = new System.Drawing.Size(88, 18);
            this.checkBoxSensesCan.TabIndex = 19;
            this.checkBoxSensesCan.Text = "Kan";
            this.checkBoxSensesCan.UseVisualStyleBackColor = false;
            this.checkBoxSensesCan.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSensesCan.CheckedChanged += new System.EventHandler(this.checkBoxSensesCan_CheckedChanged);
            // 
            // checkBoxSensesCannotYet
            // 
            this.checkBoxSensesCannotYet.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSensesCannotYet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSensesCannotYet.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSensesCannotYet.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxSensesCannotYet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSensesCannotYet.Location = new System.Drawing.Point(8, 8);
            this.checkBoxSensesCannotYet.Name = "checkBoxSensesCannotYet";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSensesCannotYet, true);
            this.checkBoxSensesCannotYet.Size = new System.Drawing.Size(116, 16);
            this.checkBoxSensesCannotYet.TabIndex = 16;
            this.checkBoxSensesCannotYet.Text = "Kan ikke endnu";
            this.checkBoxSensesCannotYet.UseVisualStyleBackColor = false;
            this.checkBoxSensesCannotYet.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSensesCannotYet.CheckedChanged += new System.EventHandler(this.checkBoxSensesCannotYet_CheckedChanged);
            // 
            // checkBoxSensesCanWithHelp
            // 
            this.checkBoxSensesCanWithHelp.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSensesCanWithHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSensesCanWithHelp.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSensesCanWithHelp.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxSensesCanWithHelp.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSensesCanWithHelp.Location = new System.Drawing.Point(130, 7);
            this.checkBoxSensesCanWithHelp.Name = "checkBoxSensesCanWithHelp";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSensesCanWithHelp, true);
            this.checkBoxSensesCanWithHelp.Size = new System.Drawing.Size(116, 16);
            this.checkBoxSensesCanWithHelp.TabIndex = 17;
            this.checkBoxSensesCanWithHelp.Text = "Kan med hjælp";
            this.checkBoxSensesCanWithHelp.UseVisualStyleBackColor = false;
            this.checkBoxSensesCanWithHelp.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSensesCanWithHelp.CheckedChanged += new System.EventHandler(this.checkBoxSensesCanWithHelp_CheckedChanged);
            // 
            // checkBoxSensesCanAlmost
            // 
            this.checkBoxSensesCanAlmost.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxSensesCanAlmost.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxSensesCanAlmost.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxSensesCanAlmost.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxSensesCanAlmost.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxSensesCanAlmost.Location = new System.Drawing.Point(8, 32);
            this.checkBoxSensesCanAlmost.Name = "checkBoxSensesCanAlmost";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxSensesCanAlmost, true);
            this.checkBoxSensesCanAlmost.Size = new System.Drawing.Size(88, 16);
            this.checkBoxSensesCanAlmost.TabIndex = 18;
            this.checkBoxSensesCanAlmost.Text = "Kan næsten";
            this.checkBoxSensesCanAlmost.UseVisualStyleBackColor = false;
            this.checkBoxSensesCanAlmost.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxSensesCanAlmost.CheckedChanged += new System.EventHandler(this.checkBoxSensesCanAlmost_CheckedChanged);
            // 
            // panel11
            // 
            this.panel11.BackColor = System.Drawing.Color.White;
            this.panel11.BackColor2 = System.Drawing.Color.White;
            this.panel11.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel11.Controls.Add(this.checkBoxCoordinateCan);
            this.panel11.Controls.Add(this.checkBoxCoordinateCannotYet);
            this.panel11.Controls.Add(this.checkBoxCoordinateCanWithHelp);
            this.panel11.Controls.Add(this.checkBoxCoordinateCanAlmost);
            this.panel11.Location = new System.Drawing.Point(160, 199);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(250, 74);
            this.panel11.TabIndex = 4;
            // 
            // checkBoxCoordinateCan
            // 
            this.checkBoxCoordinateCan.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCoordinateCan.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCoordinateCan.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCoordinateCan.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCoordinateCan.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCoordinateCan.Location = new System.Drawing.Point(130, 31);
            this.checkBoxCoordinateCan.Name = "checkBoxCoordinateCan";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCoordinateCan, true);
            this.checkBoxCoordinateCan.Size = new System.Drawing.Size(88, 18);
            this.checkBoxCoordinateCan.TabIndex = 15;
            this.checkBoxCoordinateCan.Text = "Kan";
            this.checkBoxCoordinateCan.UseVisualStyleBackColor = false;
            this.checkBoxCoordinateCan.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCoordinateCan.CheckedChanged += new System.EventHandler(this.checkBoxCoordinateCan_CheckedChanged);
            // 
            // checkBoxCoordinateCannotYet
            // 
            this.checkBoxCoordinateCannotYet.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCoordinateCannotYet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCoordinateCannotYet.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCoordinateCannotYet.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCoordinateCannotYet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCoordinateCannotYet.Location = new System.Drawing.Point(8, 8);
            this.checkBoxCoordinateCannotYet.Name = "checkBoxCoordinateCannotYet";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCoordinateCannotYet, true);
            this.checkBoxCoordinateCannotYet.Size = new System.Drawing.Size(116, 16);
            this.checkBoxCoordinateCannotYet.TabIndex = 12;
            this.checkBoxCoordinateCannotYet.Text = "Kan ikke endnu";
            this.checkBoxCoordinateCannotYet.UseVisualStyleBackColor = false;
            this.checkBoxCoordinateCannotYet.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCoordinateCannotYet.CheckedChanged += new System.EventHandler(this.checkBoxCoordinateCannotYet_CheckedChanged);
            // 
            // checkBoxCoordinateCanWithHelp
            // 
            this.checkBoxCoordinateCanWithHelp.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCoordinateCanWithHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCoordinateCanWithHelp.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCoordinateCanWithHelp.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCoordinateCanWithHelp.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCoordinateCanWithHelp.Location = new System.Drawing.Point(130, 7);
            this.checkBoxCoordinateCanWithHelp.Name = "checkBoxCoordinateCanWithHelp";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCoordinateCanWithHelp, true);
            this.checkBoxCoordinateCanWithHelp.Size = new System.Drawing.Size(116, 16);
            this.checkBoxCoordinateCanWithHelp.TabIndex = 13;
            this.checkBoxCoordinateCanWithHelp.Text = "Kan med hjælp";
            this.checkBoxCoordinateCanWithHelp.UseVisualStyleBackColor = false;
            this.checkBoxCoordinateCanWithHelp.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCoordinateCanWithHelp.CheckedChanged += new System.EventHandler(this.checkBoxCoordinateCanWithHelp_CheckedChanged);
            // 
            // checkBoxCoordinateCanAlmost
            // 
            this.checkBoxCoordinateCanAlmost.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxCoordinateCanAlmost.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxCoordinateCanAlmost.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxCoordinateCanAlmost.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxCoordinateCanAlmost.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxCoordinateCanAlmost.Location = new System.Drawing.Point(8, 32);
            this.checkBoxCoordinateCanAlmost.Name = "checkBoxCoordinateCanAlmost";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxCoordinateCanAlmost, true);
            this.checkBoxCoordinateCanAlmost.Size = new System.Drawing.Size(88, 16);
            this.checkBoxCoordinateCanAlmost.TabIndex = 14;
            this.checkBoxCoordinateCanAlmost.Text = "Kan næsten";
            this.checkBoxCoordinateCanAlmost.UseVisualStyleBackColor = false;
            this.checkBoxCoordinateCanAlmost.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxCoordinateCanAlmost.CheckedChanged += new System.EventHandler(this.checkBoxCoordinateCanAlmost_CheckedChanged);
            // 
            // panel19
            // 
            this.panel19.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel19.BackColor2 = System.Drawing.Color.White;
            this.panel19.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel19.Controls.Add(this.validationLabelCommunicate);
            this.panel19.Controls.Add(this.labelCommunicate);
            this.panel19.Location = new System.Drawing.Point(0, 423);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(160, 59);
            this.panel19.TabIndex = 22;
            // 
            // validationLabelCommunicate
            // 
            this.validationLabelCommunicate.BackColor = System.Drawing.Color.Transparent;
            this.validationLabelCommunicate.Font = new System.Drawing.Font("Verdana", 7F);
            this.validationLabelCommunicate.ForeColor = System.Drawing.Color.Black;
            this.validationLabelCommunicate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validationLabelCommunicate.Location = new System.Drawing.Point(132, 22);
            this.validationLabelCommunicate.Name = "validationLabelCommunicate";
            this.validationLabelCommunicate.Size = new System.Drawing.Size(10, 16);
            this.validationLabelCommunicate.TabIndex = 21;
            // 
            // labelCommunicate
            // 
            this.labelCommunicate.BackColor = System.Drawing.Color.Transparent;
            this.labelCommunicate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCommunicate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCommunicate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCommunicate.Location = new System.Drawing.Point(8, 8);
            this.labelCommunicate.Name = "labelCommunicate";
            this.labelCommunicate.Size = new System.Drawing.Size(146, 40);
            this.labelCommunicate.TabIndex = 0;
            this.labelCommunicate.Text = "…kommunikere med kendte andre";
            // 
            // panel16
            // 
            this.panel16.BackColor = System.Drawing.Color.White;
            this.panel16.BackColor2 = System.Drawing.Color.White;
            this.panel16.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel16.Controls.Add(this.validationLabelLanguage);
            this.panel16.Controls.Add(this.labelLanguageContact);
            this.panel16.Location = new System.Drawing.Point(0, 370);
            this.panel16.Name = "panel16";
            this.panel16.Size = new System.Drawing.Size(160, 53);
            this.panel16.TabIndex = 21;
            // 
            // validationLabelLanguage
            // 
            this.validationLabelLanguage.BackColor = System.Drawing.Color.Transparent;
            this.validationLabelLanguage.Font = new System.Drawing.Font("Verdana", 7F);
            this.validationLabelLanguage.ForeColor = System.Drawing.Color.Black;
            this.validationLabelLanguage.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validationLabelLanguage.Location = new System.Drawing.Point(131, 16);
            this.validationLabelLanguage.Name = "validationLabelLanguage";
            this.validationLabelLanguage.Size = new System.Drawing.Size(10, 16);
            this.validationLabelLanguage.TabIndex = 21;
            // 
            // labelLanguageContact
            // 
            this.labelLanguageContact.BackColor = System.Drawing.Color.Transparent;
            this.labelLanguageContact.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelLanguageContact.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelLanguageContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelLanguageContact.Location = new System.Drawing.Point(3, 8);
            this.labelLanguageContact.Name = "labelLanguageContact";
            this.labelLanguageContact.Size = new System.Drawing.Size(154, 32);
            this.labelLanguageContact.TabIndex = 0;
            this.labelLanguageContact.Text = "…etablere sproglig kontakt";
            // 
            // panel13
            // 
            this.panel13.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel13.BackColor2 = System.Drawing.Color.White;
            this.panel13.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel13.Controls.Add(this.validationLabelSenses);
            this.panel13.Controls.Add(this.labelSenses);
            this.panel13.Location = new System.Drawing.Point(0, 273);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(160, 81);
            this.panel13.TabIndex = 20;
            // 
            // validationLabelSenses
            // 
            this.validationLabelSenses.BackColor = System.Drawing.Color.Transparent;
            this.validationLabelSenses.Font = new System.Drawing.Font("Verdana", 7F);
            this.validationLabelSenses.ForeColor = System.Drawing.Color.Black;
            this.validationLabelSenses.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validationLabelSenses.Location = new System.Drawing.Point(131, 15);
            this.validationLabelSenses.Name = "validationLabelSenses";
            this.validationLabelSenses.Size = new System.Drawing.Size(10, 16);
            this.validationLabelSenses.TabIndex = 21;
            // 
            // labelSenses
            // 
            this.labelSenses.BackColor = System.Drawing.Color.Transparent;
            this.labelSenses.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelSenses.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelSenses.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelSenses.Location = new System.Drawing.Point(4, 8);
            this.labelSenses.Name = "labelSenses";
            this.labelSenses.Size = new System.Drawing.Size(146, 40);
            this.labelSenses.TabIndex = 0;
            this.labelSenses.Text = "…anvende sanserne";
            // 
            // panel10
            // 
            this.panel10.BackColor = System.Drawing.Color.White;
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel10.Controls.Add(this.validationLabelCoordinate);
            this.panel10.Controls.Add(this.labelCoordinate);
            this.panel10.Location = new System.Drawing.Point(0, 199);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(160, 74);
            this.panel10.TabIndex = 19;
            // 
            // validationLabelCoordinate
            // 
            this.validationLabelCoordinate.BackColor = System.Drawing.Color.Transparent;
            this.validationLabelCoordinate.Font = new System.Drawing.Font("Verdana", 7F);
            this.validationLabelCoordinate.ForeColor = System.Drawing.Color.Black;
            this.validationLabelCoordinate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validationLabelCoordinate.Location = new System.Drawing.Point(131, 24);
            this.validationLabelCoordinate.Name = "validationLabelCoordinate";
            this.validationLabelCoordinate.Size = new System.Drawing.Size(10, 16);
            this.validationLabelCoordinate.TabIndex = 21;
            // 
            // labelCoordinate
            // 
            this.labelCoordinate.BackColor = System.Drawing.Color.Transparent;
            this.labelCoordinate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCoordinate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCoordinate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCoordinate.Location = new System.Drawing.Point(3, 8);
            this.labelCoordinate.Name = "labelCoordinate";
            this.labelCoordinate.Size = new System.Drawing.Size(144, 49);
            this.labelCoordinate.TabIndex = 0;
            this.labelCoordinate.Text = "…koordinere kroppens bevægelser";
            // 
            // panel9
            // 
            this.panel9.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel9.BackColor = System.Drawing.Color.White;
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.labelAttachmentIndicators);
            this.panel9.Location = new System.Drawing.Point(410, 117);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(270, 66);
            this.panel9.TabIndex = 18;
            // 
            // labelAttachmentIndicators
            // 
            this.labelAttachmentIndicators.BackColor = System.Drawing.Color.Transparent;
            this.labelAttachmentIndicators.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAttachmentIndicators.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelAttachmentIndicators.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAttachmentIndicators.Location = new System.Drawing.Point(3, 6);
            this.labelAttachmentIndicators.Name = "labelAttachmentIndicators";
            this.labelAttachmentIndicators.Size = new System.Drawing.Size(266, 54);
            this.labelAttachmentIndicators.TabIndex = 1;
            this.labelAttachmentIndicators.Text = "- vinker, smiler eller græder, når forældre kommer og går\r\n- vil sidde på skødet, trøstes eller putte sig ind\r\n- tager initiativ til kontakt med andre";
            this.labelAttachmentIndicators.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // panel3
            // 
            this.panel3.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel3.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel3.BackColor2 = System.Drawing.Color.White;
            this.panel3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel3.Controls.Add(this.labelIndicators);
            this.panel3.Location = new System.Drawing.Point(410, 1);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(270, 40);
            this.panel3.TabIndex = 3;
            // 
            // labelIndicators
            // 
            this.labelIndicators.BackColor = System.Drawing.Color.Transparent;
            this.labelIndicators.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelIndicators.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelIndicators.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelIndicators.Location = new System.Drawing.Point(16, 12);
            this.labelIndicators.Name = "labelIndicators";
            this.labelIndicators.Size = new System.Drawing.Size(77, 16);
            this.labelIndicators.TabIndex = 0;
            this.labelIndicators.Text = "Indikatorer";
            // 
            // panel7
            // 
            this.panel7.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel7.BackColor2 = System.Drawing.Color.White;
            this.panel7.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel7.Controls.Add(this.validationLabelAttachment);
            this.panel7.Controls.Add(this.labelAttachment);
            this.panel7.Location = new System.Drawing.Point(0, 117);
            this.panel7.Name = "panel7";
            this.panel7.Size = new System.Drawing.Size(160, 66);
            this.panel7.TabIndex = 7;
            // 
            // validationLabelAttachment
            // 
            this.validationLabelAttachment.BackColor = System.Drawing.Color.Transparent;
            this.validationLabelAttachment.Font = new System.Drawing.Font("Verdana", 7F);
            this.validationLabelAttachment.ForeColor = System.Drawing.Color.Black;
            this.validationLabelAttachment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validationLabelAttachment.Location = new System.Drawing.Point(130, 14);
            this.validationLabelAttachment.Name = "validationLabelAttachment";
            this.validationLabelAttachment.Size = new System.Drawing.Size(10, 16);
            this.validationLabelAttachment.TabIndex = 21;
            // 
            // labelAttachment
            // 
            this.labelAttachment.BackColor = System.Drawing.Color.Transparent;
            this.labelAttachment.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAttachment.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelAttachment.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAttachment.Location = new System.Drawing.Point(4, 8);
            this.labelAttachment.Name = "labelAttachment";
            this.labelAttachment.Size = new System.Drawing.Size(146, 40);
            this.labelAttachment.TabIndex = 0;
            this.labelAttachment.Text = "...vise tilknytning og adskillelse";
            // 
            // panel4
            // 
            this.panel4.BackColor = System.Drawing.Color.White;
            this.panel4.BackColor2 = System.Drawing.Color.White;
            this.panel4.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel4.Controls.Add(this.validationLabelEmpathy);
            this.panel4.Controls.Add(this.labelEmpathy);
            this.panel4.Location = new System.Drawing.Point(0, 57);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(160, 60);
            this.panel4.TabIndex = 4;
            // 
            // validationLabelEmpathy
            // 
            this.validationLabelEmpathy.BackColor = System.Drawing.Color.Transparent;
            this.validationLabelEmpathy.Font = new System.Drawing.Font("Verdana", 7F);
            this.validationLabelEmpathy.ForeColor = System.Drawing.Color.Black;
            this.validationLabelEmpathy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validationLabelEmpathy.Location = new System.Drawing.Point(131, 13);
            this.validationLabelEmpathy.Name = "validationLabelEmpathy";
            this.validationLabelEmpathy.Size = new System.Drawing.Size(10, 16);
            this.validationLabelEmpathy.TabIndex = 20;
            // 
            // labelEmpathy
            // 
            this.labelEmpathy.BackColor = System.Drawing.Color.Transparent;
            this.labelEmpathy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEmpathy.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelEmpathy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEmpathy.Location = new System.Drawing.Point(4, 8);
            this.labelEmpathy.Name = "labelEmpathy";
            this.labelEmpathy.Size = new System.Drawing.Size(144, 16);
            this.labelEmpathy.TabIndex = 0;
            this.labelEmpathy.Text = "...vise indlevelse i andre";
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.Color.White;
            this.panel5.BackColor2 = System.Drawing.Color.White;
            this.panel5.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel5.Controls.Add(this.checkBoxEmpathyCan);
            this.panel5.Controls.Add(this.checkBoxEmpathyCannotYet);
            this.panel5.Controls.Add(this.checkBoxEmpathyCanWithHelp);
            this.panel5.Controls.Add(this.checkBoxEmpathyCanAlmost);
            this.panel5.Location = new System.Drawing.Point(160, 57);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(250, 60);
            this.panel5.TabIndex = 2;
            // 
            // checkBoxEmpathyCan
            // 
            this.checkBoxEmpathyCan.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEmpathyCan.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEmpathyCan.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEmpathyCan.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxEmpathyCan.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEmpathyCan.Location = new System.Drawing.Point(130, 31);
            this.checkBoxEmpathyCan.Name = "checkBoxEmpathyCan";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEmpathyCan, true);
            this.checkBoxEmpathyCan.Size = new System.Drawing.Size(88, 18);
            this.checkBoxEmpathyCan.TabIndex = 7;
            this.checkBoxEmpathyCan.Text = "Kan";
            this.checkBoxEmpathyCan.UseVisualStyleBackColor = false;
            this.checkBoxEmpathyCan.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEmpathyCan.CheckedChanged += new System.EventHandler(this.checkBoxEmpathyCan_CheckedChanged);
            // 
            // checkBoxEmpathyCannotYet
            // 
            this.checkBoxEmpathyCannotYet.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEmpathyCannotYet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEmpathyCannotYet.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEmpathyCannotYet.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxEmpathyCannotYet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEmpathyCannotYet.Location = new System.Drawing.Point(8, 8);
            this.checkBoxEmpathyCannotYet.Name = "checkBoxEmpathyCannotYet";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEmpathyCannotYet, true);
            this.checkBoxEmpathyCannotYet.Size = new System.Drawing.Size(116, 16);
            this.checkBoxEmpathyCannotYet.TabIndex = 4;
            this.checkBoxEmpathyCannotYet.Text = "Kan ikke endnu";
            this.checkBoxEmpathyCannotYet.UseVisualStyleBackColor = false;
            this.checkBoxEmpathyCannotYet.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEmpathyCannotYet.CheckedChanged += new System.EventHandler(this.checkBoxEmpathyCannotYet_CheckedChanged);
            // 
            // checkBoxEmpathyCanWithHelp
            // 
            this.checkBoxEmpathyCanWithHelp.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEmpathyCanWithHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEmpathyCanWithHelp.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEmpathyCanWithHelp.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxEmpathyCanWithHelp.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEmpathyCanWithHelp.Location = new System.Drawing.Point(130, 7);
            this.checkBoxEmpathyCanWithHelp.Name = "checkBoxEmpathyCanWithHelp";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEmpathyCanWithHelp, true);
            this.checkBoxEmpathyCanWithHelp.Size = new System.Drawing.Size(116, 16);
            this.checkBoxEmpathyCanWithHelp.TabIndex = 5;
            this.checkBoxEmpathyCanWithHelp.Text = "Kan med hjælp";
            this.checkBoxEmpathyCanWithHelp.UseVisualStyleBackColor = false;
            this.checkBoxEmpathyCanWithHelp.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEmpathyCanWithHelp.CheckedChanged += new System.EventHandler(this.checkBoxEmpathyCanWithHelp_CheckedChanged);
            // 
            // checkBoxEmpathyCanAlmost
            // 
            this.checkBoxEmpathyCanAlmost.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxEmpathyCanAlmost.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxEmpathyCanAlmost.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxEmpathyCanAlmost.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxEmpathyCanAlmost.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxEmpathyCanAlmost.Location = new System.Drawing.Point(8, 32);
            this.checkBoxEmpathyCanAlmost.Name = "checkBoxEmpathyCanAlmost";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxEmpathyCanAlmost, true);
            this.checkBoxEmpathyCanAlmost.Size = new System.Drawing.Size(88, 16);
            this.checkBoxEmpathyCanAlmost.TabIndex = 6;
            this.checkBoxEmpathyCanAlmost.Text = "Kan næsten";
            this.checkBoxEmpathyCanAlmost.UseVisualStyleBackColor = false;
            this.checkBoxEmpathyCanAlmost.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxEmpathyCanAlmost.CheckedChanged += new System.EventHandler(this.checkBoxEmpathyCanAlmost_CheckedChanged);
            // 
            // panel6
            // 
            this.panel6.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.panel6.BackColor = System.Drawing.Color.White;
            this.panel6.BackColor2 = System.Drawing.Color.White;
            this.panel6.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel6.Controls.Add(this.labelEmpathyIndicators);
            this.panel6.Location = new System.Drawing.Point(410, 57);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(270, 60);
            this.panel6.TabIndex = 6;
            // 
            // labelEmpathyIndicators
            // 
            this.labelEmpathyIndicators.BackColor = System.Drawing.Color.Transparent;
            this.labelEmpathyIndicators.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelEmpathyIndicators.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelEmpathyIndicators.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelEmpathyIndicators.Location = new System.Drawing.Point(3, 6);
            this.labelEmpathyIndicators.Name = "labelEmpathyIndicators";
            this.labelEmpathyIndicators.Size = new System.Drawing.Size(266, 52);
            this.labelEmpathyIndicators.TabIndex = 1;
            this.labelEmpathyIndicators.Text = "- gentager lyde, bevægelser og ansigtsudtryk efter      andre \r\n- smiler og siger lyde til eget spejlbillede\r\n- bevæger sig mod eller rækker ud efter andre";
            // 
            // panel2
            // 
            this.panel2.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel2.BackColor2 = System.Drawing.Color.White;
            this.panel2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel2.Location = new System.Drawing.Point(160, 1);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(250, 40);
            this.panel2.TabIndex = 2;
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.checkBoxAttachmentCan);
            this.panel8.Controls.Add(this.checkBoxAttachmentCannotYet);
            this.panel8.Controls.Add(this.checkBoxAttachmentCanWithHelp);
            this.panel8.Controls.Add(this.checkBoxAttachmentCanAlmost);
            this.panel8.Location = new System.Drawing.Point(160, 117);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(250, 66);
            this.panel8.TabIndex = 3;
            // 
            // checkBoxAttachmentCan
            // 
            this.checkBoxAttachmentCan.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAttachmentCan.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAttachmentCan.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAttachmentCan.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxAttachmentCan.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAttachmentCan.Location = new System.Drawing.Point(130, 31);
            this.checkBoxAttachmentCan.Name = "checkBoxAttachmentCan";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAttachmentCan, true);
            this.checkBoxAttachmentCan.Size = new System.Drawing.Size(88, 18);
            this.checkBoxAttachmentCan.TabIndex = 11;
            this.checkBoxAttachmentCan.Text = "Kan";
            this.checkBoxAttachmentCan.UseVisualStyleBackColor = false;
            this.checkBoxAttachmentCan.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxAttachmentCan.CheckedChanged += new System.EventHandler(this.checkBoxAttachmentCan_CheckedChanged);
            // 
            // checkBoxAttachmentCannotYet
            // 
            this.checkBoxAttachmentCannotYet.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAttachmentCannotYet.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAttachmentCannotYet.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAttachmentCannotYet.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxAttachmentCannotYet.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAttachmentCannotYet.Location = new System.Drawing.Point(8, 8);
            this.checkBoxAttachmentCannotYet.Name = "checkBoxAttachmentCannotYet";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAttachmentCannotYet, true);
            this.checkBoxAttachmentCannotYet.Size = new System.Drawing.Size(116, 16);
            this.checkBoxAttachmentCannotYet.TabIndex = 8;
            this.checkBoxAttachmentCannotYet.Text = "Kan ikke endnu";
            this.checkBoxAttachmentCannotYet.UseVisualStyleBackColor = false;
            this.checkBoxAttachmentCannotYet.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxAttachmentCannotYet.CheckedChanged += new System.EventHandler(this.checkBoxAttachmentCannotYet_CheckedChanged);
            // 
            // checkBoxAttachmentCanWithHelp
            // 
            this.checkBoxAttachmentCanWithHelp.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAttachmentCanWithHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAttachmentCanWithHelp.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAttachmentCanWithHelp.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxAttachmentCanWithHelp.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAttachmentCanWithHelp.Location = new System.Drawing.Point(130, 7);
            this.checkBoxAttachmentCanWithHelp.Name = "checkBoxAttachmentCanWithHelp";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAttachmentCanWithHelp, true);
            this.checkBoxAttachmentCanWithHelp.Size = new System.Drawing.Size(116, 16);
            this.checkBoxAttachmentCanWithHelp.TabIndex = 9;
            this.checkBoxAttachmentCanWithHelp.Text = "Kan med hjælp";
            this.checkBoxAttachmentCanWithHelp.UseVisualStyleBackColor = false;
            this.checkBoxAttachmentCanWithHelp.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxAttachmentCanWithHelp.CheckedChanged += new System.EventHandler(this.checkBoxAttachmentCanWithHelp_CheckedChanged);
            // 
            // checkBoxAttachmentCanAlmost
            // 
            this.checkBoxAttachmentCanAlmost.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxAttachmentCanAlmost.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxAttachmentCanAlmost.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxAttachmentCanAlmost.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxAttachmentCanAlmost.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxAttachmentCanAlmost.Location = new System.Drawing.Point(8, 32);
            this.checkBoxAttachmentCanAlmost.Name = "checkBoxAttachmentCanAlmost";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxAttachmentCanAlmost, true);
            this.checkBoxAttachmentCanAlmost.Size = new System.Drawing.Size(88, 16);
            this.checkBoxAttachmentCanAlmost.TabIndex = 10;
            this.checkBoxAttachmentCanAlmost.Text = "Kan næsten";
            this.checkBoxAttachmentCanAlmost.UseVisualStyleBackColor = false;
            this.checkBoxAttachmentCanAlmost.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxAttachmentCanAlmost.CheckedChanged += new System.EventHandler(this.checkBoxAttachmentCanAlmost_CheckedChanged);
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            this.panel1.BackColor2 = System.Drawing.Color.White;
            this.panel1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.labelInstruction);
            this.panel1.Location = new System.Drawing.Point(0, 1);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(160, 40);
            this.panel1.TabIndex = 1;
            // 
            // labelInstruction
            // 
            this.labelInstruction.BackColor = System.Drawing.Color.Transparent;
            this.labelInstruction.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelInstruction.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelInstruction.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelInstruction.Location = new System.Drawing.Point(8, 8);
            this.labelInstruction.Name = "labelInstruction";
            this.labelInstruction.Size = new System.Drawing.Size(112, 24);
            this.labelInstruction.TabIndex = 0;
            this.labelInstruction.Text = "Vores / mit barn er begyndt at...";
            // 
            // errorProvider
            // 
            this.errorProvider.ContainerControl = this;
            // 
            // panellBottom
            // 
            this.panellBottom.BackColor = System.Drawing.Color.White;
            this.panellBottom.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panellBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panellBottom.Controls.Add(this.buttonSave);
            this.panellBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panellBottom.Location = new System.Drawing.Point(0, 533);
            this.panellBottom.Name = "panellBottom";
            this.panellBottom.Size = new System.Drawing.Size(680, 38);
            this.panellBottom.TabIndex = 2;
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.Enabled = false;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(600, 8);
            this.buttonSave.Name = "buttonSave";
            this.buttonSave.Size = new System.Drawing.Size(72, 20);
            this.buttonSave.TabIndex = 28;
            this.buttonSave.Text = "&Gem";
            this.buttonSave.UseVisualStyleBackColor = false;
            this.buttonSave.Click += new System.EventHandler(this.buttonNineMonthFollowUpSave_Click_1);
            // 
            // panellTop
            // 
            this.panellTop.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            this.panellTop.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.panellTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panellTop.Controls.Add(this.validationLabelPresence);
            this.panellTop.Controls.Add(this.labelVisitationdate);
            this.panellTop.Controls.Add(this.labelCreator);
            this.panellTop.Controls.Add(this.labelCreateDate);
            this.panellTop.Controls.Add(this.labelCreatorValue);
            this.panellTop.Controls.Add(this.checkBoxOthersPresent);
            this.panellTop.Controls.Add(this.checkBoxFatherPresent);
            this.panellTop.Controls.Add(this.checkBoxMotherPresent);
            this.panellTop.Controls.Add(this.labelPresent);
            this.panellTop.Controls.Add(this.labelCreateDateValue);
            this.panellTop.Controls.Add(this.simpleDateTimePickerVisitationdate);
            this.panellTop.Controls.Add(this.labelTitle);
            this.panellTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panellTop.Location = new System.Drawing.Point(0, 0);
            this.panellTop.Name = "panellTop";
            this.panellTop.Size = new System.Drawing.Size(680, 56);
            this.panellTop.TabIndex = 0;
            // 
            // validationLabelPresence
            // 
            this.validationLabelPresence.BackColor = System.Drawing.Color.Transparent;
            this.validationLabelPresence.Font = new System.Drawing.Font("Verdana", 7F);
            this.validationLabelPresence.ForeColor = System.Drawing.Color.Black;
            this.validationLabelPresence.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validationLabelPresence.Location = new System.Drawing.Point(581, 28);
            this.validationLabelPresence.Name = "validationLabelPresence";
            this.validationLabelPresence.Size = new System.Drawing.Size(10, 16);
            this.validationLabelPresence.TabIndex = 21;
            // 
            // labelVisitationdate
            // 
            this.labelVisitationdate.BackColor = System.Drawing.Color.Transparent;
            this.labelVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelVisitationdate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelVisitationdate.Location = new System.Drawing.Point(8, 29);
            this.labelVisitationdate.Name = "labelVisitationdate";
            this.labelVisitationdate.Size = new System.Drawing.Size(79, 16);
            this.labelVisitationdate.TabIndex = 19;
            this.labelVisitationdate.Text = "Besøgsdato";
            // 
            // labelCreator
            // 
            this.labelCreator.BackColor = System.Drawing.Color.Transparent;
            this.labelCreator.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreator.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreator.Location = new System.Drawing.Point(503, 11);
            this.labelCreator.Name = "labelCreator";
            this.labelCreator.Size = new System.Drawing.Size(28, 16);
            this.labelCreator.TabIndex = 13;
            this.labelCreator.Text = "Af";
            // 
            // labelCreateDate
            // 
            this.labelCreateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateDate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateDate.Location = new System.Drawing.Point(351, 11);
            this.labelCreateDate.Name = "labelCreateDate";
            this.labelCreateDate.Size = new System.Drawing.Size(72, 16);
            this.labelCreateDate.TabIndex = 11;
            this.labelCreateDate.Text = "Opret dato";
            // 
            // labelCreatorValue
            // 
            this.labelCreatorValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreatorValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreatorValue.Location = new System.Drawing.Point(535, 11);
            this.labelCreatorValue.Name = "labelCreatorValue";
            this.labelCreatorValue.Size = new System.Drawing.Size(79, 16);
            this.labelCreatorValue.TabIndex = 14;
            this.labelCreatorValue.Text = "Login-navn";
            // 
            // checkBoxOthersPresent
            // 
            this.checkBoxOthersPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxOthersPresent.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxOthersPresent.Location = new System.Drawing.Point(519, 27);
            this.checkBoxOthersPresent.Name = "checkBoxOthersPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxOthersPresent, true);
            this.checkBoxOthersPresent.Size = new System.Drawing.Size(56, 16);
            this.checkBoxOthersPresent.TabIndex = 3;
            this.checkBoxOthersPresent.Text = "Andre";
            this.checkBoxOthersPresent.UseVisualStyleBackColor = false;
            this.checkBoxOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxFatherPresent
            // 
            this.checkBoxFatherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFatherPresent.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxFatherPresent.Location = new System.Drawing.Point(471, 27);
            this.checkBoxFatherPresent.Name = "checkBoxFatherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxFatherPresent, true);
            this.checkBoxFatherPresent.Size = new System.Drawing.Size(48, 16);
            this.checkBoxFatherPresent.TabIndex = 2;
            this.checkBoxFatherPresent.Text = "Far";
            this.checkBoxFatherPresent.UseVisualStyleBackColor = false;
            this.checkBoxFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMotherPresent
            // 
            this.checkBoxMotherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMotherPresent.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.checkBoxMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMotherPresent.Location = new System.Drawing.Point(423, 27);
            this.checkBoxMotherPresent.Name = "checkBoxMotherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherPresent, true);
            this.checkBoxMotherPresent.Size = new System.Drawing.Size(48, 16);
            this.checkBoxMotherPresent.TabIndex = 1;
            this.checkBoxMotherPresent.Text = "Mor";
            this.checkBoxMotherPresent.UseVisualStyleBackColor = false;
            this.checkBoxMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelPresent
            // 
            this.labelPresent.BackColor = System.Drawing.Color.Transparent;
            this.labelPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPresent.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPresent.Location = new System.Drawing.Point(351, 27);
            this.labelPresent.Name = "labelPresent";
            this.labelPresent.Size = new System.Drawing.Size(64, 16);
            this.labelPresent.TabIndex = 15;
            this.labelPresent.Text = "Til stede";
            // 
            // labelCreateDateValue
            // 
            this.labelCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            this.labelCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelCreateDateValue.Location = new System.Drawing.Point(423, 11);
            this.labelCreateDateValue.Name = "labelCreateDateValue";
            this.labelCreateDateValue.Size = new System.Drawing.Size(72, 16);
            this.labelCreateDateValue.TabIndex = 12;
            this.labelCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // simpleDateTimePickerVisitationdate
            // 
            this.simpleDateTimePickerVisitationdate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerVisitationdate.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            this.simpleDateTimePickerVisitationdate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerVisitationdate.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerVisitationdate.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            this.simpleDateTimePickerVisitationdate.FourDigitYear = false;
            this.simpleDateTimePickerVisitationdate.Location = new System.Drawing.Point(87, 28);
            this.simpleDateTimePickerVisitationdate.Name = "simpleDateTimePickerVisitationdate";
            this.simpleDateTimePickerVisitationdate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerVisitationdate.TabIndex = 0;
            this.simpleDateTimePickerVisitationdate.Value = new System.DateTime(0L);
            // 
            // labelTitle
            // 
            this.labelTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelTitle.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            this.labelTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelTitle.Location = new System.Drawing.Point(8, 9);
            this.labelTitle.Name = "labelTitle";
            this.labelTitle.Size = new System.Drawing.Size(320, 16);
            this.labelTitle.TabIndex = 0;
            this.labelTitle.Text = "StatusUdviklingsSamtale når barnet er 9-10 måneder";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // NineMonthVisitControl
            // 
            this.Controls.Add(this.panellBottom);
            this.Controls.Add(this.panellMid);
            this.Controls.Add(this.panellTop);
            this.Name = "ctrlNineMonthFollowUp";
            this.Size = new System.Drawing.Size(680, 571);
            this.panellMid.ResumeLayout(false);
            this.panelDetail.ResumeLayout(false);
            this.panelBodyAndMovementHeading.ResumeLayout(false);
            this.panelLanguageDevelopmentHeading.ResumeLayout(false);
            this.panelSocialDevelopmentHeading.ResumeLayout(false);
            this.panel21.ResumeLayout(false);
            this.panel18.ResumeLayout(false);
            this.panel20.ResumeLayout(false);
            this.panel17.ResumeLayout(false);
            this.panel15.ResumeLayout(false);
            this.panel12.ResumeLayout(false);
            this.panel14.ResumeLayout(false);
            this.panel11.ResumeLayout(false);
            this.panel19.ResumeLayout(false);
            this.panel16.ResumeLayout(false);
            this.panel13.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel7.ResumeLayout(false);
            this.panel4.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel8.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider)).EndInit();
            this.panellBottom.ResumeLayout(false);
            this.panellTop.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        #region private methods
        #region events

        /// <summary>
        /// Raises the Save event when the followUpSave button is clicked
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void buttonNineMonthFollowUpSave_Click_1( System.Object sender, System.EventArgs e ) {
            this.Save(sender, e);
        }

        /// <summary>
        /// Raises the ContentChanged event when guiWatcher detects a change in the Control and any of it's children
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void guiWatcher1_ContentChanged( System.Object sender, System.EventArgs e ) {
            this.ContentChanged(sender, e);
        }

        #endregion
        #region GUI methods

        /// <summary>
        /// Configure save options when schemaObject is null
        /// </summary>
        /// <param name="obj"></param>
        /// <param name="hasContentChanged"></param>
        internal void ConfigureSchemaSaveOption(PrireRel.ObdeRa.Child.BM.NineMonthFollowUpSchema.JournalSchemaNineMonthFollowUpDataObject obj, bool hasContentChanged) {
            if (obj != null) {
                if (PrireRel.ObdeRa.Framework.UIHelper.AllowJournalEdit(obj.Documented)) {
                    if (hasContentChanged) {
                        this.buttonSave.Enabled = true;
                    } else {
                        this.buttonSave.Enabled = false;
                    }
                } else {
                    this.buttonSave.Enabled = false;
                }
            } else {
                this.buttonSave.Enabled = hasContentChanged;
            }
        }


        /// <summary>
        /// Initialize GUI elements
        /// </summary>
        internal void initializeGUI() {
            simpleDateTimePickerVisitationdate.Value = DateTime.Today;
        }

        /// <summary>
        /// Fill GUI elements
        /// </summary>
        /// <param name="obj"></param>
        internal void fillGUI(Child.BM.NineMonthFollowUpSchema.JournalSchemaNineMonthFollowUpDataObject obj) {
            // Fill User created by initial 
            PrireRel.General.DentistObject dentist = (PrireRel.General.DentistObject)PrireRel.ObdeRa.Data.DataManagerFactory.personDataManager.GetObjectByID(obj.DocumentedBy.ToString());
            if (dentist == null) {
                log.Warn("No dentist found for id " + obj.DocumentedBy);
                this.labelCreatorValue.Text = "?";
            } else {
                this.labelCreatorValue.Text = dentist.Initials;
            }

            // Fill visit date
            this.simpleDateTimePickerVisitationdate.Value = obj.VisitationDate;

            // Fill created date
            this.labelCreateDateValue.Text = obj.Documented.ToString("dd-MM-yyyy");

            // Fill checkboxes
            setBool(checkBoxMotherPresent, obj.PresentMother);
            setBool(checkBoxFatherPresent, obj.PresentFather);
            setBool(checkBoxOthersPresent, obj.PresentOthers);

            setBool(checkBoxEmpathyCannotYet, obj.EmpathyCannotYet);
            setBool(checkBoxEmpathyCanWithHelp, obj.EmpathyCanWithHelp);
            setBool(checkBoxEmpathyCanAlmost, obj.EmpathyCanAlmost);
            setBool(checkBoxEmpathyCan, obj.EmpathyCan);

            setBool(checkBoxAttachmentCannotYet, obj.AttachmentCannotYet);
            setBool(checkBoxAttachmentCanWithHelp, obj.AttachmentCanWithHelp);
            setBool(checkBoxAttachmentCanAlmost, obj.AttachmentCanAlmost);
            setBool(checkBoxAttachmentCan, obj.AttachmentCan);

            setBool(checkBoxCoordinateCannotYet, obj.CoordinateCannotYet);
            setBool(checkBoxCoordinateCanWithHelp, obj.CoordinateCanWithHelp);
            setBool(checkBoxCoordinateCanAlmost, obj.CoordinateCanAlmost);
            setBool(checkBoxCoordinateCan, obj.CoordinateCan);

            setBool(checkBoxSensesCannotYet, obj.SensesCannotYet);
            setBool(checkBoxSensesCanWithHelp, obj.SensesCanWithHelp);
            setBool(checkBoxSensesCanAlmost, obj.SensesCanAlmost);
            setBool(checkBoxSensesCan, obj.SensesCan);

            setBool(checkBoxLanguageCannotYet, obj.LanguageCannotYet);
            setBool(checkBoxLanguageCanWithHelp, obj.LanguageCanWithHelp);
            setBool(checkBoxLanguageCanAlmost, obj.LanguageCanAlmost);
            setBool(checkBoxLanguageCan, obj.LanguageCan);

            setBool(checkBoxCommunicateCannotYet, obj.CommunicateCannotYet);
            setBool(checkBoxCommunicateCanWithHelp, obj.CommunicateCanWithHelp);
            setBool(checkBoxCommunicateCanAlmost, obj.CommunicateCanAlmost);
            setBool(checkBoxCommunicateCan, obj.CommunicateCan);
        }

        /// <summary>
        /// Fill a data object
        /// </summary>
        /// <param name="obj"></param>
        /// <returns></returns>
        internal Child.BM.NineMonthFollowUpSchema.JournalSchemaNineMonthFollowUpDataObject fillDataObj(Child.BM.NineMonthFollowUpSchema.JournalSchemaNineMonthFollowUpDataObject obj) {

            obj.VisitationDate = simpleDateTimePickerVisitationdate.Value;

            obj.PresentMother = checkBoxMotherPresent.Checked;
            obj.PresentFather = checkBoxFatherPresent.Checked;
            obj.PresentOthers = checkBoxOthersPresent.Checked;

            obj.EmpathyCannotYet = checkBoxEmpathyCannotYet.Checked;
            obj.EmpathyCanWithHelp = checkBoxEmpathyCanWithHelp.Checked;
            obj.EmpathyCanAlmost = checkBoxEmpathyCanAlmost.Checked;
            obj.EmpathyCan = checkBoxEmpathyCan.Checked;

            obj.AttachmentCannotYet = checkBoxAttachmentCannotYet.Checked;
            obj.AttachmentCanWithHelp = checkBoxAttachmentCanWithHelp.Checked;
            obj.AttachmentCanAlmost = checkBoxAttachmentCanAlmost.Checked;
            obj.AttachmentCan = checkBoxAttachmentCan.Checked;

            obj.CoordinateCannotYet = checkBoxCoordinateCannotYet.Checked;
            obj.CoordinateCanWithHelp = checkBoxCoordinateCanWithHelp.Checked;
            obj.CoordinateCanAlmost = checkBoxCoordinateCanAlmost.Checked;
            obj.CoordinateCan = checkBoxCoordinateCan.Checked;

            obj.SensesCannotYet = checkBoxSensesCannotYet.Checked;
            obj.SensesCanWithHelp = checkBoxSensesCanWithHelp.Checked;
            obj.SensesCanAlmost = checkBoxSensesCanAlmost.Checked;
            obj.SensesCan = checkBoxSensesCan.Checked;

            obj.LanguageCannotYet = checkBoxLanguageCannotYet.Checked;
            obj.LanguageCanWithHelp = checkBoxLanguageCanWithHelp.Checked;
            obj.LanguageCanAlmost = checkBoxLanguageCanAlmost.Checked;
            obj.LanguageCan = checkBoxLanguageCan.Checked;

            obj.CommunicateCannotYet = checkBoxCommunicateCannotYet.Checked;
            obj.CommunicateCanWithHelp = checkBoxCommunicateCanWithHelp.Checked;
            obj.CommunicateCanAlmost = checkBoxCommunicateCanAlmost.Checked;
            obj.CommunicateCan = checkBoxCommunicateCan.Checked;

            return obj;
        }

        /// <summary>
        /// Check validity of chosen status.
        /// Check that all fields on status are selected
        /// </summary>
        /// <returns></returns>
        internal bool IsValid() {
            this.errorProvider.Clear();

            // check if presence check boxes have been filled
            if (!checkBoxFatherPresent.Checked && !checkBoxMotherPresent.Checked && !checkBoxOthersPresent.Checked) {
                this.errorProvider.SetError(validationLabelPresence, "Mangler at udfylde");
                return false;
            }

            // check if empathy check boxes have been filled
            if (!checkBoxEmpathyCannotYet.Checked && !checkBoxEmpathyCanWithHelp.Checked && !checkBoxEmpathyCanAlmost.Checked && !checkBoxEmpathyCan.Checked) {
                this.errorProvider.SetError(validationLabelEmpathy, "Mangler at udfylde");
                return false;
            }

            // check if attachment check boxes have been filled
            if (!checkBoxAttachmentCannotYet.Checked && !checkBoxAttachmentCanWithHelp.Checked && !checkBoxAttachmentCanAlmost.Checked && !checkBoxAttachmentCan.Checked) {
                this.errorProvider.SetError(validationLabelAttachment, "Mangler at udfylde");
                return false;
            }

            // check if coordinate check boxes have been filled
            if (!checkBoxCoordinateCannotYet.Checked && !checkBoxCoordinateCanWithHelp.Checked && !checkBoxCoordinateCanAlmost.Checked && !checkBoxCoordinateCan.Checked) {
                this.errorProvider.SetError(validationLabelCoordinate, "Mangler at udfylde");
                return false;
            }

            // check if senses check boxes have been filled
            if (!checkBoxSensesCannotYet.Checked && !checkBoxSensesCanWithHelp.Checked && !checkBoxSensesCanAlmost.Checked && !checkBoxSensesCan.Checked) {
                this.errorProvider.SetError(validationLabelSenses, "Mangler at udfylde");
                return false;
            }

            // check if language check boxes have been filled
            if (!checkBoxLanguageCannotYet.Checked && !checkBoxLanguageCanWithHelp.Checked && !checkBoxLanguageCanAlmost.Checked && !checkBoxLanguageCan.Checked) {
                this.errorProvider.SetError(validationLabelLanguage, "Mangler at udfylde");
                return false;
            }

            // check if communicate check boxes have been filled
            if (!checkBoxCommunicateCannotYet.Checked && !checkBoxCommunicateCanWithHelp.Checked && !checkBoxCommunicateCanAlmost.Checked && !checkBoxCommunicateCan.Checked) {
                this.errorProvider.SetError(validationLabelCommunicate, "Mangler at udfylde");
                return false;
            }

            return true;
        }

        /// <summary>
        /// Sets validating labels to empty strings
        /// </summary>
        private void setValidatingLabels() {
            this.validationLabelEmpathy.Text = "";
            this.validationLabelAttachment.Text = "";
            this.validationLabelCoordinate.Text = "";
            this.validationLabelSenses.Text = "";
            this.validationLabelLanguage.Text = "";
            this.validationLabelCommunicate.Text = "";
        }

        /// <summary>
        /// triggers the IsValid method to show an eventual error
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void validatingSETLabel_Validating( object sender, System.ComponentModel.CancelEventArgs e ) {
            this.IsValid();
        }

        #region Panel 1 - empathy

        private void checkBoxEmpathyCannotYet_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxEmpathyCannotYet.Checked) {
                checkBoxEmpathyCanWithHelp.Checked = false;
                checkBoxEmpathyCanAlmost.Checked = false;
                checkBoxEmpathyCan.Checked = false;
            }
        }

        private void checkBoxEmpathyCanWithHelp_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxEmpathyCanWithHelp.Checked) {
                checkBoxEmpathyCannotYet.Checked = false;
                checkBoxEmpathyCanAlmost.Checked = false;
                checkBoxEmpathyCan.Checked = false;
            }
        }

        private void checkBoxEmpathyCanAlmost_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxEmpathyCanAlmost.Checked) {
                checkBoxEmpathyCannotYet.Checked = false;
                checkBoxEmpathyCanWithHelp.Checked = false;
                checkBoxEmpathyCan.Checked = false;
            }
        }

        private void checkBoxEmpathyCan_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxEmpathyCan.Checked) {
                checkBoxEmpathyCannotYet.Checked = false;
                checkBoxEmpathyCanWithHelp.Checked = false;
                checkBoxEmpathyCanAlmost.Checked = false;
            }
        }

        #endregion

        #region Panel 2 - attachment

        private void checkBoxAttachmentCannotYet_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxAttachmentCannotYet.Checked) {
                checkBoxAttachmentCanWithHelp.Checked = false;
                checkBoxAttachmentCanAlmost.Checked = false;
                checkBoxAttachmentCan.Checked = false;
            }
        }

        private void checkBoxAttachmentCanWithHelp_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxAttachmentCanWithHelp.Checked) {
                checkBoxAttachmentCannotYet.Checked = false;
                checkBoxAttachmentCanAlmost.Checked = false;
                checkBoxAttachmentCan.Checked = false;
            }
        }

        private void checkBoxAttachmentCanAlmost_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxAttachmentCanAlmost.Checked) {
                checkBoxAttachmentCannotYet.Checked = false;
                checkBoxAttachmentCanWithHelp.Checked = false;
                checkBoxAttachmentCan.Checked = false;
            }
        }

        private void checkBoxAttachmentCan_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxAttachmentCan.Checked) {
                checkBoxAttachmentCannotYet.Checked = false;
                checkBoxAttachmentCanWithHelp.Checked = false;
                checkBoxAttachmentCanAlmost.Checked = false;
            }
        }

        #endregion

        #region Panel 3 - coordinate

        private void checkBoxCoordinateCannotYet_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxCoordinateCannotYet.Checked) {
                checkBoxCoordinateCanWithHelp.Checked = false;
                checkBoxCoordinateCanAlmost.Checked = false;
                checkBoxCoordinateCan.Checked = false;
            }
        }

        private void checkBoxCoordinateCanWithHelp_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxCoordinateCanWithHelp.Checked) {
                checkBoxCoordinateCannotYet.Checked = false;
                checkBoxCoordinateCanAlmost.Checked = false;
                checkBoxCoordinateCan.Checked = false;
            }
        }

        private void checkBoxCoordinateCanAlmost_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxCoordinateCanAlmost.Checked) {
                checkBoxCoordinateCannotYet.Checked = false;
                checkBoxCoordinateCanWithHelp.Checked = false;
                checkBoxCoordinateCan.Checked = false;
            }
        }

        private void checkBoxCoordinateCan_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxCoordinateCan.Checked) {
                checkBoxCoordinateCannotYet.Checked = false;
                checkBoxCoordinateCanWithHelp.Checked = false;
                checkBoxCoordinateCanAlmost.Checked = false;
            }
        }

        #endregion

        #region Panel 4 - senses

        private void checkBoxSensesCannotYet_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxSensesCannotYet.Checked) {
                checkBoxSensesCanWithHelp.Checked = false;
                checkBoxSensesCanAlmost.Checked = false;
                checkBoxSensesCan.Checked = false;
            }
        }

        private void checkBoxSensesCanWithHelp_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxSensesCanWithHelp.Checked) {
                checkBoxSensesCannotYet.Checked = false;
                checkBoxSensesCanAlmost.Checked = false;
                checkBoxSensesCan.Checked = false;
            }
        }

        private void checkBoxSensesCanAlmost_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxSensesCanAlmost.Checked) {
                checkBoxSensesCannotYet.Checked = false;
                checkBoxSensesCanWithHelp.Checked = false;
                checkBoxSensesCan.Checked = false;
            }
        }

        private void checkBoxSensesCan_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxSensesCan.Checked) {
                checkBoxSensesCannotYet.Checked = false;
                checkBoxSensesCanWithHelp.Checked = false;
                checkBoxSensesCanAlmost.Checked = false;
            }
        }

        #endregion

        #region Panel 5 - language

        private void checkBoxLanguageCannotYet_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxLanguageCannotYet.Checked) {
                checkBoxLanguageCanWithHelp.Checked = false;
                checkBoxLanguageCanAlmost.Checked = false;
                checkBoxLanguageCan.Checked = false;
            }
        }

        private void checkBoxLanguageCanWithHelp_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxLanguageCanWithHelp.Checked) {
                checkBoxLanguageCannotYet.Checked = false;
                checkBoxLanguageCanAlmost.Checked = false;
                checkBoxLanguageCan.Checked = false;
            }
        }

        private void checkBoxLanguageCanAlmost_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxLanguageCanAlmost.Checked) {
                checkBoxLanguageCannotYet.Checked = false;
                checkBoxLanguageCanWithHelp.Checked = false;
                checkBoxLanguageCan.Checked = false;
            }
        }

        private void checkBoxLanguageCan_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxLanguageCan.Checked) {
                checkBoxLanguageCannotYet.Checked = false;
                checkBoxLanguageCanWithHelp.Checked = false;
                checkBoxLanguageCanAlmost.Checked = false;
            }
        }

        #endregion

        #region Panel 6 - communicate

        private void checkBoxCommunicateCannotYet_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxCommunicateCannotYet.Checked) {
                checkBoxCommunicateCanWithHelp.Checked = false;
                checkBoxCommunicateCanAlmost.Checked = false;
                checkBoxCommunicateCan.Checked = false;
            }
        }

        private void checkBoxCommunicateCanWithHelp_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxCommunicateCanWithHelp.Checked) {
                checkBoxCommunicateCannotYet.Checked = false;
                checkBoxCommunicateCanAlmost.Checked = false;
                checkBoxCommunicateCan.Checked = false;
            }
        }

        private void checkBoxCommunicateCanAlmost_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxCommunicateCanAlmost.Checked) {
                checkBoxCommunicateCannotYet.Checked = false;
                checkBoxCommunicateCanWithHelp.Checked = false;
                checkBoxCommunicateCan.Checked = false;
            }
        }

        private void checkBoxCommunicateCan_CheckedChanged(object sender, EventArgs e) {
            if (checkBoxCommunicateCan.Checked) {
                checkBoxCommunicateCannotYet.Checked = false;
                checkBoxCommunicateCanWithHelp.Checked = false;
                checkBoxCommunicateCanAlmost.Checked = false;
            }
        }

        #endregion

        #endregion
        #region auxillary

        private void setBool(PrireRel.ObdeRa.Controls.CheckBox checkBox, bool? value) {
            if (value.HasValue) {
                checkBox.Checked = value.Value;
            } else {
                checkBox.Checked = false;
            }
        }
        #endregion
        #endregion
    }
}
