namespace PrireRel.ObdeRa.Child.UI.School.PreSchoolHealth
{
    partial class ctrlPreSchoolHealth
    {
        /// <summary> 
        /// Required designer variable.
        /// </summary>

        #region Component Designer generated code
        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlPreSchoolHealth));
            this.panelMid = new System.Windows.Forms.Panel();
            this.panelEstablishingSchemaDetail = new System.Windows.Forms.Panel();
            this.panel10 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxChildObservationReferral = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel9 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxChildObservationSeekingContact = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxChildObservationComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelChildObservationComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxChildObservationHygiene = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildObservationIntroverted = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildObservationOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildObservationDisruptive = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildObservationSad = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildObservationLackingEyeContact = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel8 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelChildObservation = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxChildObservationNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.label29 = new PrireRel.ObdeRa.Controls.Label();
            this.panel5 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPhysicalActivityReferral = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel17 = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingChildHappyInSchoolLabel = new PrireRel.ObdeRa.Controls.Label();
            this.validatingChildHappyLabel = new PrireRel.ObdeRa.Controls.Label();
            this.labelChildPerspective = new PrireRel.ObdeRa.Controls.Label();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.labelChildMostlyFeel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxChildInSchoolMostlyFeelHappy = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildInSchoolMostlyFeelVeryHappy = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildInSchoolMostlyFeelNeutral = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildInSchoolMostlyFeelUnhappy = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelChildInSchoolMostlyFeel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxChildMostlyFeelHappy = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildMostlyFeelVeryHappy = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildMostlyFeelNeutral = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxChildMostlyFeelUnhappy = new PrireRel.ObdeRa.Controls.CheckBox();
            this.pictureBox2 = new System.Windows.Forms.PictureBox();
            this.pictureBox3 = new System.Windows.Forms.PictureBox();
            this.pictureBox4 = new System.Windows.Forms.PictureBox();
            this.pictureBox5 = new System.Windows.Forms.PictureBox();
            this.pictureBox6 = new System.Windows.Forms.PictureBox();
            this.pictureBox7 = new System.Windows.Forms.PictureBox();
            this.pictureBox8 = new System.Windows.Forms.PictureBox();
            this.panel22 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxPhysicalActivityLessThanAnHour = new PrireRel.ObdeRa.Controls.CheckBox();
            this.lavelPhysicalActivityComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxPhysicalActivityComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.panel28 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxParentChildRelationReferral = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel23 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxMealSoftDrinks = new PrireRel.ObdeRa.Controls.CheckBox();
            this.textBoxMealComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelMealComments = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxMealMilk = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMealFruitVegetables = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMealEatAtSchool = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMealOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMealLunch = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMealBreakfast = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMealInBetweenMeal = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMealSweets = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel25 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxParentChildRelationNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelParentChildRelation = new PrireRel.ObdeRa.Controls.Label();
            this.panel27 = new PrireRel.ObdeRa.Controls.Panel();
            this.checkBoxMealReferral = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel20 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelPhysicalActivity = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxPhysicalActivityNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.panel21 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelMeal = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxMealNoComments = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelParentChildIA = new PrireRel.ObdeRa.Controls.Label();
            this.panel24 = new PrireRel.ObdeRa.Controls.Panel();
            this.labelParentChildRelationComments = new PrireRel.ObdeRa.Controls.Label();
            this.textBoxParentChildRelationComments = new PrireRel.ObdeRa.Controls.TextBox();
            this.checkBoxParentChildRelationOther = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxParentChildRelationMentalCare = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxParentChildRelationPhysicalCare = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxParentChildRelationContact = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelHealthReview = new PrireRel.Controls.Label();
            this.panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            this.labelConclusion = new PrireRel.ObdeRa.Controls.Label();
            this.buttonSave = new PrireRel.ObdeRa.Controls.Button();
            this.panelTop = new PrireRel.ObdeRa.Controls.Panel();
            this.validatingPresentLabel = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxChildAlone = new PrireRel.ObdeRa.Controls.CheckBox();
            this.simpleDateTimePickerPreSchoolHealthVisitationDate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelPreSchoolHealthCreatedBy = new PrireRel.ObdeRa.Controls.Label();
            this.labelPreSchoolHealthCreatedDate = new PrireRel.ObdeRa.Controls.Label();
            this.checkBoxOthersPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxFatherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxMotherPresent = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelPresent = new PrireRel.ObdeRa.Controls.Label();
            this.labelPreSchoolHealthVisitationDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelPreSchoolHealthTitle = new PrireRel.ObdeRa.Controls.Label();
            this.labelPreSchoolHealthCreatedDateDate = new PrireRel.ObdeRa.Controls.Label();
            this.labelPreSchoolHealthCreatedByValue = new PrireRel.ObdeRa.Controls.Label();
            this.preschoolHealthErrorProvider = new System.Windows.Forms.ErrorProvider(this.components);
            this.checkBoxFirstGrade = new PrireRel.ObdeRa.Controls.CheckBox();
            this.checkBoxZeroGrade = new PrireRel.ObdeRa.Controls.CheckBox();
            this.labelIntroductorySchoolingationTactileSensingGrade = new PrireRel.ObdeRa.Controls.Label();
            this.labelValidatingClassLevel = new PrireRel.ObdeRa.Controls.Label();
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.panelMid.SuspendLayout();
            this.panelEstablishingSchemaDetail.SuspendLayout();
            this.panel10.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel17.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox7)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox8)).BeginInit();
            this.panel22.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel25.SuspendLayout();
            this.panel27.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panel24.SuspendLayout();
            this.panelBottom.SuspendLayout();
            this.panelTop.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.preschoolHealthErrorProvider)).BeginInit();
            this.SuspendLayout();
            // 
            // panelMid
            // 
            this.panelMid.AutoScroll = true;
            this.panelMid.Controls.Add(this.panelEstablishingSchemaDetail);
            this.panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelMid.Location = new System.Drawing.Point(0, 56);
            this.panelMid.Name = "panelMid";
            this.panelMid.Size = new System.Drawing.Size(680, 412);
            this.panelMid.TabIndex = 1;
            // 
            // panelEstablishingSchemaDetail
            // 
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel10);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel9);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel8);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel5);
            this.panelEstablishingSchemaDetail.Controls.Add(this.labelHealthReview);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel17);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel22);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel28);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel23);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel25);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel27);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel20);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel21);
            this.panelEstablishingSchemaDetail.Controls.Add(this.panel24);
            this.panelEstablishingSchemaDetail.Location = new System.Drawing.Point(0, 0);
            this.panelEstablishingSchemaDetail.Name = "panelEstablishingSchemaDetail";
            this.panelEstablishingSchemaDetail.Size = new System.Drawing.Size(680, 432);
            this.panelEstablishingSchemaDetail.TabIndex = 0;
            // 
            // panel10
            // 
            this.panel10.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel10.BackColor = System.Drawing.Color.White;
            this.panel10.BackColor2 = System.Drawing.Color.White;
            this.panel10.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel10.Controls.Add(this.checkBoxChildObservationReferral);
            this.panel10.Location = new System.Drawing.Point(608, 360);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(71, 72);
            this.panel10.TabIndex = 13;
            // 
            // checkBoxChildObservationReferral
            // 
            this.checkBoxChildObservationReferral.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationReferral.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationReferral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationReferral.Location = new System.Drawing.Point(8, 24);
            this.checkBoxChildObservationReferral.Name = "checkBoxChildObservationReferral";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationReferral, true);
            this.checkBoxChildObservationReferral.Size = new System.Drawing.Size(56, 16);
            this.checkBoxChildObservationReferral.TabIndex = 0;
            this.checkBoxChildObservationReferral.Text = "Henvist";
            this.checkBoxChildObservationReferral.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationReferral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel9
            // 
            this.panel9.BackColor = System.Drawing.Color.White;
            this.panel9.BackColor2 = System.Drawing.Color.White;
            this.panel9.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel9.Controls.Add(this.checkBoxChildObservationSeekingContact);
            this.panel9.Controls.Add(this.textBoxChildObservationComments);
            this.panel9.Controls.Add(this.labelChildObservationComments);
            this.panel9.Controls.Add(this.checkBoxChildObservationHygiene);
            this.panel9.Controls.Add(this.checkBoxChildObservationIntroverted);
            this.panel9.Controls.Add(this.checkBoxChildObservationOther);
            this.panel9.Controls.Add(this.checkBoxChildObservationDisruptive);
            this.panel9.Controls.Add(this.checkBoxChildObservationSad);
            this.panel9.Controls.Add(this.checkBoxChildObservationLackingEyeContact);
            this.panel9.Location = new System.Drawing.Point(144, 360);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(464, 72);
            this.panel9.TabIndex = 12;
            // 
            // checkBoxChildObservationSeekingContact
            // 
            this.checkBoxChildObservationSeekingContact.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationSeekingContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationSeekingContact.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationSeekingContact.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationSeekingContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationSeekingContact.Location = new System.Drawing.Point(360, 8);
            this.checkBoxChildObservationSeekingContact.Name = "checkBoxChildObservationSeekingContact";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationSeekingContact, true);
            this.checkBoxChildObservationSeekingContact.Size = new System.Drawing.Size(104, 16);
            this.checkBoxChildObservationSeekingContact.TabIndex = 3;
            this.checkBoxChildObservationSeekingContact.Text = "Kontaktsøgende";
            this.checkBoxChildObservationSeekingContact.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationSeekingContact.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // textBoxChildObservationComments
            // 
            this.textBoxChildObservationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxChildObservationComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxChildObservationComments.Location = new System.Drawing.Point(96, 48);
            this.textBoxChildObservationComments.MaxLength = 255;
            this.textBoxChildObservationComments.Name = "textBoxChildObservationComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxChildObservationComments, true);
            this.textBoxChildObservationComments.Size = new System.Drawing.Size(360, 19);
            this.textBoxChildObservationComments.TabIndex = 8;
            // 
            // labelChildObservationComments
            // 
            this.labelChildObservationComments.BackColor = System.Drawing.Color.Transparent;
            this.labelChildObservationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildObservationComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildObservationComments.Location = new System.Drawing.Point(8, 48);
            this.labelChildObservationComments.Name = "labelChildObservationComments";
            this.labelChildObservationComments.Size = new System.Drawing.Size(88, 16);
            this.labelChildObservationComments.TabIndex = 7;
            this.labelChildObservationComments.Text = "Bemærkninger";
            // 
            // checkBoxChildObservationHygiene
            // 
            this.checkBoxChildObservationHygiene.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationHygiene.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationHygiene.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationHygiene.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationHygiene.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationHygiene.Location = new System.Drawing.Point(96, 24);
            this.checkBoxChildObservationHygiene.Name = "checkBoxChildObservationHygiene";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationHygiene, true);
            this.checkBoxChildObservationHygiene.Size = new System.Drawing.Size(72, 16);
            this.checkBoxChildObservationHygiene.TabIndex = 5;
            this.checkBoxChildObservationHygiene.Text = "Hygiejne";
            this.checkBoxChildObservationHygiene.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationHygiene.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildObservationIntroverted
            // 
            this.checkBoxChildObservationIntroverted.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationIntroverted.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationIntroverted.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationIntroverted.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationIntroverted.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationIntroverted.Location = new System.Drawing.Point(8, 24);
            this.checkBoxChildObservationIntroverted.Name = "checkBoxChildObservationIntroverted";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationIntroverted, true);
            this.checkBoxChildObservationIntroverted.Size = new System.Drawing.Size(80, 16);
            this.checkBoxChildObservationIntroverted.TabIndex = 4;
            this.checkBoxChildObservationIntroverted.Text = "\"Stille\"";
            this.checkBoxChildObservationIntroverted.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationIntroverted.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildObservationOther
            // 
            this.checkBoxChildObservationOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationOther.Location = new System.Drawing.Point(360, 24);
            this.checkBoxChildObservationOther.Name = "checkBoxChildObservationOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationOther, true);
            this.checkBoxChildObservationOther.Size = new System.Drawing.Size(72, 16);
            this.checkBoxChildObservationOther.TabIndex = 6;
            this.checkBoxChildObservationOther.Text = "Andet";
            this.checkBoxChildObservationOther.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildObservationDisruptive
            // 
            this.checkBoxChildObservationDisruptive.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationDisruptive.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationDisruptive.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationDisruptive.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationDisruptive.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationDisruptive.Location = new System.Drawing.Point(96, 8);
            this.checkBoxChildObservationDisruptive.Name = "checkBoxChildObservationDisruptive";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationDisruptive, true);
            this.checkBoxChildObservationDisruptive.Size = new System.Drawing.Size(128, 16);
            this.checkBoxChildObservationDisruptive.TabIndex = 1;
            this.checkBoxChildObservationDisruptive.Text = "Urolig/ukoncentreret";
            this.checkBoxChildObservationDisruptive.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationDisruptive.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildObservationSad
            // 
            this.checkBoxChildObservationSad.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationSad.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationSad.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationSad.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationSad.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationSad.Location = new System.Drawing.Point(8, 8);
            this.checkBoxChildObservationSad.Name = "checkBoxChildObservationSad";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationSad, true);
            this.checkBoxChildObservationSad.Size = new System.Drawing.Size(80, 16);
            this.checkBoxChildObservationSad.TabIndex = 0;
            this.checkBoxChildObservationSad.Text = "Trist";
            this.checkBoxChildObservationSad.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationSad.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildObservationLackingEyeContact
            // 
            this.checkBoxChildObservationLackingEyeContact.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationLackingEyeContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationLackingEyeContact.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationLackingEyeContact.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationLackingEyeContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationLackingEyeContact.Location = new System.Drawing.Point(224, 8);
            this.checkBoxChildObservationLackingEyeContact.Name = "checkBoxChildObservationLackingEyeContact";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationLackingEyeContact, true);
            this.checkBoxChildObservationLackingEyeContact.Size = new System.Drawing.Size(136, 16);
            this.checkBoxChildObservationLackingEyeContact.TabIndex = 2;
            this.checkBoxChildObservationLackingEyeContact.Text = "Manglende øjenkontakt";
            this.checkBoxChildObservationLackingEyeContact.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationLackingEyeContact.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel8
            // 
            this.panel8.BackColor = System.Drawing.Color.White;
            this.panel8.BackColor2 = System.Drawing.Color.White;
            this.panel8.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel8.Controls.Add(this.labelChildObservation);
            this.panel8.Controls.Add(this.checkBoxChildObservationNoComments);
            this.panel8.Controls.Add(this.label29);
            this.panel8.Location = new System.Drawing.Point(0, 360);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(144, 72);
            this.panel8.TabIndex = 11;
            // 
            // labelChildObservation
            // 
            this.labelChildObservation.BackColor = System.Drawing.Color.Transparent;
            this.labelChildObservation.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildObservation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildObservation.Location = new System.Drawing.Point(8, 8);
            this.labelChildObservation.Name = "labelChildObservation";
            this.labelChildObservation.Size = new System.Drawing.Size(120, 32);
            this.labelChildObservation.TabIndex = 0;
            this.labelChildObservation.Text = "Sundhedsplejerskens observationer og kontakt med barnet";
            this.labelChildObservation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // checkBoxChildObservationNoComments
            // 
            this.checkBoxChildObservationNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildObservationNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildObservationNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildObservationNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildObservationNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildObservationNoComments.Location = new System.Drawing.Point(8, 48);
            this.checkBoxChildObservationNoComments.Name = "checkBoxChildObservationNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildObservationNoComments, true);
            this.checkBoxChildObservationNoComments.Size = new System.Drawing.Size(134, 16);
            this.checkBoxChildObservationNoComments.TabIndex = 1;
            this.checkBoxChildObservationNoComments.Text = "Ingen bemærkninger";
            this.checkBoxChildObservationNoComments.UseVisualStyleBackColor = false;
            this.checkBoxChildObservationNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildObservationNoComments.CheckedChanged += new System.EventHandler(this.checkBoxChildObservationNoComments_CheckedChanged);
            // 
            // label29
            // 
            this.label29.BackColor = System.Drawing.Color.Transparent;
            this.label29.Font = new System.Drawing.Font("Verdana", 7F);
            this.label29.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label29.Location = new System.Drawing.Point(8, 144);
            this.label29.Name = "label29";
            this.label29.Size = new System.Drawing.Size(144, 32);
            this.label29.TabIndex = 0;
            this.label29.Text = "Forældre-barn kontakt og samspil";
            // 
            // panel5
            // 
            this.panel5.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel5.BackColor2 = System.Drawing.Color.White;
            this.panel5.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel5.Controls.Add(this.checkBoxPhysicalActivityReferral);
            this.panel5.Location = new System.Drawing.Point(608, 160);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(71, 56);
            this.panel5.TabIndex = 4;
            // 
            // checkBoxPhysicalActivityReferral
            // 
            this.checkBoxPhysicalActivityReferral.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPhysicalActivityReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPhysicalActivityReferral.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPhysicalActivityReferral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxPhysicalActivityReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPhysicalActivityReferral.Location = new System.Drawing.Point(8, 24);
            this.checkBoxPhysicalActivityReferral.Name = "checkBoxPhysicalActivityReferral";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPhysicalActivityReferral, true);
            this.checkBoxPhysicalActivityReferral.Size = new System.Drawing.Size(56, 16);
            this.checkBoxPhysicalActivityReferral.TabIndex = 0;
            this.checkBoxPhysicalActivityReferral.Text = "Henvist";
            this.checkBoxPhysicalActivityReferral.UseVisualStyleBackColor = false;
            this.checkBoxPhysicalActivityReferral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel17
            // 
            this.panel17.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel17.BackColor = System.Drawing.Color.White;
            this.panel17.BackColor2 = System.Drawing.Color.White;
            this.panel17.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel17.Controls.Add(this.validatingChildHappyInSchoolLabel);
            this.panel17.Controls.Add(this.validatingChildHappyLabel);
            this.panel17.Controls.Add(this.labelChildPerspective);
            this.panel17.Controls.Add(this.pictureBox1);
            this.panel17.Controls.Add(this.labelChildMostlyFeel);
            this.panel17.Controls.Add(this.checkBoxChildInSchoolMostlyFeelHappy);
            this.panel17.Controls.Add(this.checkBoxChildInSchoolMostlyFeelVeryHappy);
            this.panel17.Controls.Add(this.checkBoxChildInSchoolMostlyFeelNeutral);
            this.panel17.Controls.Add(this.checkBoxChildInSchoolMostlyFeelUnhappy);
            this.panel17.Controls.Add(this.labelChildInSchoolMostlyFeel);
            this.panel17.Controls.Add(this.checkBoxChildMostlyFeelHappy);
            this.panel17.Controls.Add(this.checkBoxChildMostlyFeelVeryHappy);
            this.panel17.Controls.Add(this.checkBoxChildMostlyFeelNeutral);
            this.panel17.Controls.Add(this.checkBoxChildMostlyFeelUnhappy);
            this.panel17.Controls.Add(this.pictureBox2);
            this.panel17.Controls.Add(this.pictureBox3);
            this.panel17.Controls.Add(this.pictureBox4);
            this.panel17.Controls.Add(this.pictureBox5);
            this.panel17.Controls.Add(this.pictureBox6);
            this.panel17.Controls.Add(this.pictureBox7);
            this.panel17.Controls.Add(this.pictureBox8);
            this.panel17.Location = new System.Drawing.Point(0, 16);
            this.panel17.Name = "panel17";
            this.panel17.Size = new System.Drawing.Size(679, 144);
            this.panel17.TabIndex = 1;
            // 
            // validatingChildHappyInSchoolLabel
            // 
            this.validatingChildHappyInSchoolLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingChildHappyInSchoolLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingChildHappyInSchoolLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingChildHappyInSchoolLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingChildHappyInSchoolLabel.Location = new System.Drawing.Point(216, 102);
            this.validatingChildHappyInSchoolLabel.Name = "validatingChildHappyInSchoolLabel";
            this.validatingChildHappyInSchoolLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingChildHappyInSchoolLabel.TabIndex = 18;
            this.validatingChildHappyInSchoolLabel.Text = "A";
            this.validatingChildHappyInSchoolLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // validatingChildHappyLabel
            // 
            this.validatingChildHappyLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingChildHappyLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingChildHappyLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingChildHappyLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingChildHappyLabel.Location = new System.Drawing.Point(216, 32);
            this.validatingChildHappyLabel.Name = "validatingChildHappyLabel";
            this.validatingChildHappyLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingChildHappyLabel.TabIndex = 17;
            this.validatingChildHappyLabel.Text = "A";
            this.validatingChildHappyLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // labelChildPerspective
            // 
            this.labelChildPerspective.BackColor = System.Drawing.Color.Transparent;
            this.labelChildPerspective.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildPerspective.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildPerspective.Location = new System.Drawing.Point(8, 8);
            this.labelChildPerspective.Name = "labelChildPerspective";
            this.labelChildPerspective.Size = new System.Drawing.Size(272, 16);
            this.labelChildPerspective.TabIndex = 0;
            this.labelChildPerspective.Text = "Barnets perspektiv på dele af egen sundhed og trivsel";
            // 
            // pictureBox1
            // 
            this.pictureBox1.Enabled = false;
            this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
            this.pictureBox1.Location = new System.Drawing.Point(288, 8);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(45, 38);
            this.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox1.TabIndex = 11;
            this.pictureBox1.TabStop = false;
            // 
            // labelChildMostlyFeel
            // 
            this.labelChildMostlyFeel.BackColor = System.Drawing.Color.Transparent;
            this.labelChildMostlyFeel.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildMostlyFeel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildMostlyFeel.Location = new System.Drawing.Point(8, 48);
            this.labelChildMostlyFeel.Name = "labelChildMostlyFeel";
            this.labelChildMostlyFeel.Size = new System.Drawing.Size(208, 16);
            this.labelChildMostlyFeel.TabIndex = 1;
            this.labelChildMostlyFeel.Text = "Sådan har jeg det for det meste ";
            // 
            // checkBoxChildInSchoolMostlyFeelHappy
            // 
            this.checkBoxChildInSchoolMostlyFeelHappy.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildInSchoolMostlyFeelHappy.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildInSchoolMostlyFeelHappy.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildInSchoolMostlyFeelHappy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildInSchoolMostlyFeelHappy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildInSchoolMostlyFeelHappy.Location = new System.Drawing.Point(392, 120);
            this.checkBoxChildInSchoolMostlyFeelHappy.Name = "checkBoxChildInSchoolMostlyFeelHappy";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildInSchoolMostlyFeelHappy, true);
            this.checkBoxChildInSchoolMostlyFeelHappy.Size = new System.Drawing.Size(52, 16);
            this.checkBoxChildInSchoolMostlyFeelHappy.TabIndex = 8;
            this.checkBoxChildInSchoolMostlyFeelHappy.Text = "Glad";
            this.checkBoxChildInSchoolMostlyFeelHappy.UseVisualStyleBackColor = false;
            this.checkBoxChildInSchoolMostlyFeelHappy.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildInSchoolMostlyFeelVeryHappy
            // 
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.Location = new System.Drawing.Point(272, 120);
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.Name = "checkBoxChildInSchoolMostlyFeelVeryHappy";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildInSchoolMostlyFeelVeryHappy, true);
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.Size = new System.Drawing.Size(80, 16);
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.TabIndex = 7;
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.Text = "Meget glad";
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.UseVisualStyleBackColor = false;
            this.checkBoxChildInSchoolMostlyFeelVeryHappy.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildInSchoolMostlyFeelNeutral
            // 
            this.checkBoxChildInSchoolMostlyFeelNeutral.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildInSchoolMostlyFeelNeutral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildInSchoolMostlyFeelNeutral.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildInSchoolMostlyFeelNeutral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildInSchoolMostlyFeelNeutral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildInSchoolMostlyFeelNeutral.Location = new System.Drawing.Point(480, 120);
            this.checkBoxChildInSchoolMostlyFeelNeutral.Name = "checkBoxChildInSchoolMostlyFeelNeutral";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildInSchoolMostlyFeelNeutral, true);
            this.checkBoxChildInSchoolMostlyFeelNeutral.Size = new System.Drawing.Size(88, 16);
            this.checkBoxChildInSchoolMostlyFeelNeutral.TabIndex = 9;
            this.checkBoxChildInSchoolMostlyFeelNeutral.Text = "Midt i mellem";
            this.checkBoxChildInSchoolMostlyFeelNeutral.UseVisualStyleBackColor = false;
            this.checkBoxChildInSchoolMostlyFeelNeutral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildInSchoolMostlyFeelUnhappy
            // 
            this.checkBoxChildInSchoolMostlyFeelUnhappy.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildInSchoolMostlyFeelUnhappy.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildInSchoolMostlyFeelUnhappy.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildInSchoolMostlyFeelUnhappy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildInSchoolMostlyFeelUnhappy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildInSchoolMostlyFeelUnhappy.Location = new System.Drawing.Point(600, 120);
            this.checkBoxChildInSchoolMostlyFeelUnhappy.Name = "checkBoxChildInSchoolMostlyFeelUnhappy";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildInSchoolMostlyFeelUnhappy, true);
            this.checkBoxChildInSchoolMostlyFeelUnhappy.Size = new System.Drawing.Size(72, 16);
            this.checkBoxChildInSchoolMostlyFeelUnhappy.TabIndex = 10;
            this.checkBoxChildInSchoolMostlyFeelUnhappy.Text = "Ikke glad";
            this.checkBoxChildInSchoolMostlyFeelUnhappy.UseVisualStyleBackColor = false;
            this.checkBoxChildInSchoolMostlyFeelUnhappy.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelChildInSchoolMostlyFeel
            // 
            this.labelChildInSchoolMostlyFeel.BackColor = System.Drawing.Color.Transparent;
            this.labelChildInSchoolMostlyFeel.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelChildInSchoolMostlyFeel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelChildInSchoolMostlyFeel.Location = new System.Drawing.Point(8, 120);
            this.labelChildInSchoolMostlyFeel.Name = "labelChildInSchoolMostlyFeel";
            this.labelChildInSchoolMostlyFeel.Size = new System.Drawing.Size(208, 16);
            this.labelChildInSchoolMostlyFeel.TabIndex = 6;
            this.labelChildInSchoolMostlyFeel.Text = "Sådan har jeg det for det meste i skolen";
            // 
            // checkBoxChildMostlyFeelHappy
            // 
            this.checkBoxChildMostlyFeelHappy.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildMostlyFeelHappy.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildMostlyFeelHappy.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildMostlyFeelHappy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildMostlyFeelHappy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildMostlyFeelHappy.Location = new System.Drawing.Point(392, 48);
            this.checkBoxChildMostlyFeelHappy.Name = "checkBoxChildMostlyFeelHappy";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildMostlyFeelHappy, true);
            this.checkBoxChildMostlyFeelHappy.Size = new System.Drawing.Size(52, 16);
            this.checkBoxChildMostlyFeelHappy.TabIndex = 3;
            this.checkBoxChildMostlyFeelHappy.Text = "Glad";
            this.checkBoxChildMostlyFeelHappy.UseVisualStyleBackColor = false;
            this.checkBoxChildMostlyFeelHappy.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildMostlyFeelVeryHappy
            // 
            this.checkBoxChildMostlyFeelVeryHappy.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildMostlyFeelVeryHappy.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildMostlyFeelVeryHappy.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildMostlyFeelVeryHappy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildMostlyFeelVeryHappy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildMostlyFeelVeryHappy.Location = new System.Drawing.Point(272, 48);
            this.checkBoxChildMostlyFeelVeryHappy.Name = "checkBoxChildMostlyFeelVeryHappy";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildMostlyFeelVeryHappy, true);
            this.checkBoxChildMostlyFeelVeryHappy.Size = new System.Drawing.Size(80, 16);
            this.checkBoxChildMostlyFeelVeryHappy.TabIndex = 2;
            this.checkBoxChildMostlyFeelVeryHappy.Text = "Meget glad";
            this.checkBoxChildMostlyFeelVeryHappy.UseVisualStyleBackColor = false;
            this.checkBoxChildMostlyFeelVeryHappy.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildMostlyFeelNeutral
            // 
            this.checkBoxChildMostlyFeelNeutral.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildMostlyFeelNeutral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildMostlyFeelNeutral.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildMostlyFeelNeutral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildMostlyFeelNeutral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildMostlyFeelNeutral.Location = new System.Drawing.Point(480, 48);
            this.checkBoxChildMostlyFeelNeutral.Name = "checkBoxChildMostlyFeelNeutral";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildMostlyFeelNeutral, true);
            this.checkBoxChildMostlyFeelNeutral.Size = new System.Drawing.Size(88, 16);
            this.checkBoxChildMostlyFeelNeutral.TabIndex = 4;
            this.checkBoxChildMostlyFeelNeutral.Text = "Midt i mellem";
            this.checkBoxChildMostlyFeelNeutral.UseVisualStyleBackColor = false;
            this.checkBoxChildMostlyFeelNeutral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxChildMostlyFeelUnhappy
            // 
            this.checkBoxChildMostlyFeelUnhappy.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildMostlyFeelUnhappy.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildMostlyFeelUnhappy.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildMostlyFeelUnhappy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildMostlyFeelUnhappy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildMostlyFeelUnhappy.Location = new System.Drawing.Point(600, 48);
            this.checkBoxChildMostlyFeelUnhappy.Name = "checkBoxChildMostlyFeelUnhappy";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildMostlyFeelUnhappy, true);
            this.checkBoxChildMostlyFeelUnhappy.Size = new System.Drawing.Size(72, 16);
            this.checkBoxChildMostlyFeelUnhappy.TabIndex = 5;
            this.checkBoxChildMostlyFeelUnhappy.Text = "Ikke glad";
            this.checkBoxChildMostlyFeelUnhappy.UseVisualStyleBackColor = false;
            this.checkBoxChildMostlyFeelUnhappy.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // pictureBox2
            // 
            this.pictureBox2.Enabled = false;
            this.pictureBox2.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox2.Image")));
            this.pictureBox2.Location = new System.Drawing.Point(392, 8);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(45, 38);
            this.pictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox2.TabIndex = 11;
            this.pictureBox2.TabStop = false;
            // 
            // pictureBox3
            // 
            this.pictureBox3.Enabled = false;
            this.pictureBox3.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox3.Image")));
            this.pictureBox3.Location = new System.Drawing.Point(496, 8);
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.Size = new System.Drawing.Size(45, 38);
            this.pictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox3.TabIndex = 11;
            this.pictureBox3.TabStop = false;
            // 
            // pictureBox4
            // 
            this.pictureBox4.Enabled = false;
            this.pictureBox4.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox4.Image")));
            this.pictureBox4.Location = new System.Drawing.Point(608, 8);
            this.pictureBox4.Name = "pictureBox4";
            this.pictureBox4.Size = new System.Drawing.Size(45, 38);
            this.pictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox4.TabIndex = 11;
            this.pictureBox4.TabStop = false;
            // 
            // pictureBox5
            // 
            this.pictureBox5.Enabled = false;
            this.pictureBox5.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox5.Image")));
            this.pictureBox5.Location = new System.Drawing.Point(288, 80);
            this.pictureBox5.Name = "pictureBox5";
            this.pictureBox5.Size = new System.Drawing.Size(45, 38);
            this.pictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox5.TabIndex = 11;
            this.pictureBox5.TabStop = false;
            // 
            // pictureBox6
            // 
            this.pictureBox6.Enabled = false;
            this.pictureBox6.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox6.Image")));
            this.pictureBox6.Location = new System.Drawing.Point(392, 80);
            this.pictureBox6.Name = "pictureBox6";
            this.pictureBox6.Size = new System.Drawing.Size(45, 38);
            this.pictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox6.TabIndex = 11;
            this.pictureBox6.TabStop = false;
            // 
            // pictureBox7
            // 
            this.pictureBox7.Enabled = false;
            this.pictureBox7.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox7.Image")));
            this.pictureBox7.Location = new System.Drawing.Point(608, 80);
            this.pictureBox7.Name = "pictureBox7";
            this.pictureBox7.Size = new System.Drawing.Size(45, 38);
            this.pictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox7.TabIndex = 11;
            this.pictureBox7.TabStop = false;
            // 
            // pictureBox8
            // 
            this.pictureBox8.Enabled = false;
            this.pictureBox8.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox8.Image")));
            this.pictureBox8.Location = new System.Drawing.Point(496, 80);
            this.pictureBox8.Name = "pictureBox8";
            this.pictureBox8.Size = new System.Drawing.Size(45, 38);
            this.pictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage;
            this.pictureBox8.TabIndex = 11;
            this.pictureBox8.TabStop = false;
            // 
            // panel22
            // 
            this.panel22.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel22.BackColor2 = System.Drawing.Color.White;
            this.panel22.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel22.Controls.Add(this.checkBoxPhysicalActivityLessThanAnHour);
            this.panel22.Controls.Add(this.lavelPhysicalActivityComments);
            this.panel22.Controls.Add(this.textBoxPhysicalActivityComments);
            this.panel22.Location = new System.Drawing.Point(144, 160);
            this.panel22.Name = "panel22";
            this.panel22.Size = new System.Drawing.Size(464, 56);
            this.panel22.TabIndex = 3;
            // 
            // checkBoxPhysicalActivityLessThanAnHour
            // 
            this.checkBoxPhysicalActivityLessThanAnHour.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPhysicalActivityLessThanAnHour.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPhysicalActivityLessThanAnHour.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPhysicalActivityLessThanAnHour.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxPhysicalActivityLessThanAnHour.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPhysicalActivityLessThanAnHour.Location = new System.Drawing.Point(8, 8);
            this.checkBoxPhysicalActivityLessThanAnHour.Name = "checkBoxPhysicalActivityLessThanAnHour";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPhysicalActivityLessThanAnHour, true);
            this.checkBoxPhysicalActivityLessThanAnHour.Size = new System.Drawing.Size(160, 16);
            this.checkBoxPhysicalActivityLessThanAnHour.TabIndex = 0;
            this.checkBoxPhysicalActivityLessThanAnHour.Text = "Mindre end en time dagligt";
            this.checkBoxPhysicalActivityLessThanAnHour.UseVisualStyleBackColor = false;
            this.checkBoxPhysicalActivityLessThanAnHour.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // lavelPhysicalActivityComments
            // 
            this.lavelPhysicalActivityComments.BackColor = System.Drawing.Color.Transparent;
            this.lavelPhysicalActivityComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.lavelPhysicalActivityComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.lavelPhysicalActivityComments.Location = new System.Drawing.Point(8, 32);
            this.lavelPhysicalActivityComments.Name = "lavelPhysicalActivityComments";
            this.lavelPhysicalActivityComments.Size = new System.Drawing.Size(80, 16);
            this.lavelPhysicalActivityComments.TabIndex = 1;
            this.lavelPhysicalActivityComments.Text = "Bemærkninger";
            // 
            // textBoxPhysicalActivityComments
            // 
            this.textBoxPhysicalActivityComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxPhysicalActivityComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxPhysicalActivityComments.Location = new System.Drawing.Point(96, 32);
            this.textBoxPhysicalActivityComments.MaxLength = 255;
            this.textBoxPhysicalActivityComments.Name = "textBoxPhysicalActivityComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxPhysicalActivityComments, true);
            this.textBoxPhysicalActivityComments.Size = new System.Drawing.Size(360, 19);
            this.textBoxPhysicalActivityComments.TabIndex = 2;
            // 
            // panel28
            // 
            this.panel28.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel28.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel28.BackColor2 = System.Drawing.Color.White;
            this.panel28.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel28.Controls.Add(this.checkBoxParentChildRelationReferral);
            this.panel28.Location = new System.Drawing.Point(608, 288);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(71, 72);
            this.panel28.TabIndex = 10;
            // 
            // checkBoxParentChildRelationReferral
            // 
            this.checkBoxParentChildRelationReferral.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildRelationReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildRelationReferral.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildRelationReferral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxParentChildRelationReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildRelationReferral.Location = new System.Drawing.Point(8, 24);
            this.checkBoxParentChildRelationReferral.Name = "checkBoxParentChildRelationReferral";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildRelationReferral, true);
            this.checkBoxParentChildRelationReferral.Size = new System.Drawing.Size(56, 16);
            this.checkBoxParentChildRelationReferral.TabIndex = 0;
            this.checkBoxParentChildRelationReferral.Text = "Henvist";
            this.checkBoxParentChildRelationReferral.UseVisualStyleBackColor = false;
            this.checkBoxParentChildRelationReferral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel23
            // 
            this.panel23.BackColor = System.Drawing.Color.White;
            this.panel23.BackColor2 = System.Drawing.Color.White;
            this.panel23.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel23.Controls.Add(this.checkBoxMealSoftDrinks);
            this.panel23.Controls.Add(this.textBoxMealComments);
            this.panel23.Controls.Add(this.labelMealComments);
            this.panel23.Controls.Add(this.checkBoxMealMilk);
            this.panel23.Controls.Add(this.checkBoxMealFruitVegetables);
            this.panel23.Controls.Add(this.checkBoxMealEatAtSchool);
            this.panel23.Controls.Add(this.checkBoxMealOther);
            this.panel23.Controls.Add(this.checkBoxMealLunch);
            this.panel23.Controls.Add(this.checkBoxMealBreakfast);
            this.panel23.Controls.Add(this.checkBoxMealInBetweenMeal);
            this.panel23.Controls.Add(this.checkBoxMealSweets);
            this.panel23.Location = new System.Drawing.Point(144, 216);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(464, 72);
            this.panel23.TabIndex = 6;
            // 
            // checkBoxMealSoftDrinks
            // 
            this.checkBoxMealSoftDrinks.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealSoftDrinks.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealSoftDrinks.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealSoftDrinks.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealSoftDrinks.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealSoftDrinks.Location = new System.Drawing.Point(376, 8);
            this.checkBoxMealSoftDrinks.Name = "checkBoxMealSoftDrinks";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealSoftDrinks, true);
            this.checkBoxMealSoftDrinks.Size = new System.Drawing.Size(80, 16);
            this.checkBoxMealSoftDrinks.TabIndex = 4;
            this.checkBoxMealSoftDrinks.Text = "Søde drikke";
            this.checkBoxMealSoftDrinks.UseVisualStyleBackColor = false;
            this.checkBoxMealSoftDrinks.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // textBoxMealComments
            // 
            this.textBoxMealComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxMealComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxMealComments.Location = new System.Drawing.Point(96, 48);
            this.textBoxMealComments.MaxLength = 255;
            this.textBoxMealComments.Name = "textBoxMealComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxMealComments, true);
            this.textBoxMealComments.Size = new System.Drawing.Size(360, 19);
            this.textBoxMealComments.TabIndex = 10;
            // 
            // labelMealComments
            // 
            this.labelMealComments.BackColor = System.Drawing.Color.Transparent;
            this.labelMealComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelMealComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelMealComments.Location = new System.Drawing.Point(8, 48);
            this.labelMealComments.Name = "labelMealComments";
            this.labelMealComments.Size = new System.Drawing.Size(88, 16);
            this.labelMealComments.TabIndex = 9;
            this.labelMealComments.Text = "Bemærkninger";
            // 
            // checkBoxMealMilk
            // 
            this.checkBoxMealMilk.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealMilk.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealMilk.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealMilk.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealMilk.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealMilk.Location = new System.Drawing.Point(96, 24);
            this.checkBoxMealMilk.Name = "checkBoxMealMilk";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealMilk, true);
            this.checkBoxMealMilk.Size = new System.Drawing.Size(52, 16);
            this.checkBoxMealMilk.TabIndex = 6;
            this.checkBoxMealMilk.Text = "Mælk";
            this.checkBoxMealMilk.UseVisualStyleBackColor = false;
            this.checkBoxMealMilk.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMealFruitVegetables
            // 
            this.checkBoxMealFruitVegetables.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealFruitVegetables.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealFruitVegetables.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealFruitVegetables.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealFruitVegetables.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealFruitVegetables.Location = new System.Drawing.Point(8, 24);
            this.checkBoxMealFruitVegetables.Name = "checkBoxMealFruitVegetables";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealFruitVegetables, true);
            this.checkBoxMealFruitVegetables.Size = new System.Drawing.Size(80, 16);
            this.checkBoxMealFruitVegetables.TabIndex = 5;
            this.checkBoxMealFruitVegetables.Text = "Frugt/grønt";
            this.checkBoxMealFruitVegetables.UseVisualStyleBackColor = false;
            this.checkBoxMealFruitVegetables.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMealEatAtSchool
            // 
            this.checkBoxMealEatAtSchool.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealEatAtSchool.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealEatAtSchool.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealEatAtSchool.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealEatAtSchool.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealEatAtSchool.Location = new System.Drawing.Point(184, 24);
            this.checkBoxMealEatAtSchool.Name = "checkBoxMealEatAtSchool";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealEatAtSchool, true);
            this.checkBoxMealEatAtSchool.Size = new System.Drawing.Size(144, 16);
            this.checkBoxMealEatAtSchool.TabIndex = 7;
            this.checkBoxMealEatAtSchool.Text = "Tid til at spise på skolen";
            this.checkBoxMealEatAtSchool.UseVisualStyleBackColor = false;
            this.checkBoxMealEatAtSchool.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMealOther
            // 
            this.checkBoxMealOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealOther.Location = new System.Drawing.Point(376, 24);
            this.checkBoxMealOther.Name = "checkBoxMealOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealOther, true);
            this.checkBoxMealOther.Size = new System.Drawing.Size(72, 16);
            this.checkBoxMealOther.TabIndex = 8;
            this.checkBoxMealOther.Text = "Andet";
            this.checkBoxMealOther.UseVisualStyleBackColor = false;
            this.checkBoxMealOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMealLunch
            // 
            this.checkBoxMealLunch.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealLunch.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealLunch.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealLunch.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealLunch.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealLunch.Location = new System.Drawing.Point(96, 8);
            this.checkBoxMealLunch.Name = "checkBoxMealLunch";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealLunch, true);
            this.checkBoxMealLunch.Size = new System.Drawing.Size(56, 16);
            this.checkBoxMealLunch.TabIndex = 1;
            this.checkBoxMealLunch.Text = "Frokost";
            this.checkBoxMealLunch.UseVisualStyleBackColor = false;
            this.checkBoxMealLunch.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMealBreakfast
            // 
            this.checkBoxMealBreakfast.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealBreakfast.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealBreakfast.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealBreakfast.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealBreakfast.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealBreakfast.Location = new System.Drawing.Point(8, 8);
            this.checkBoxMealBreakfast.Name = "checkBoxMealBreakfast";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealBreakfast, true);
            this.checkBoxMealBreakfast.Size = new System.Drawing.Size(80, 16);
            this.checkBoxMealBreakfast.TabIndex = 0;
            this.checkBoxMealBreakfast.Text = "Morgenmad";
            this.checkBoxMealBreakfast.UseVisualStyleBackColor = false;
            this.checkBoxMealBreakfast.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMealInBetweenMeal
            // 
            this.checkBoxMealInBetweenMeal.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealInBetweenMeal.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealInBetweenMeal.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealInBetweenMeal.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealInBetweenMeal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealInBetweenMeal.Location = new System.Drawing.Point(184, 8);
            this.checkBoxMealInBetweenMeal.Name = "checkBoxMealInBetweenMeal";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealInBetweenMeal, true);
            this.checkBoxMealInBetweenMeal.Size = new System.Drawing.Size(96, 16);
            this.checkBoxMealInBetweenMeal.TabIndex = 2;
            this.checkBoxMealInBetweenMeal.Text = "Mellemmåltider";
            this.checkBoxMealInBetweenMeal.UseVisualStyleBackColor = false;
            this.checkBoxMealInBetweenMeal.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxMealSweets
            // 
            this.checkBoxMealSweets.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealSweets.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealSweets.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealSweets.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealSweets.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealSweets.Location = new System.Drawing.Point(288, 8);
            this.checkBoxMealSweets.Name = "checkBoxMealSweets";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealSweets, true);
            this.checkBoxMealSweets.Size = new System.Drawing.Size(96, 16);
            this.checkBoxMealSweets.TabIndex = 3;
            this.checkBoxMealSweets.Text = "Sukker/slik";
            this.checkBoxMealSweets.UseVisualStyleBackColor = false;
            this.checkBoxMealSweets.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel25
            // 
            this.panel25.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel25.BackColor2 = System.Drawing.Color.White;
            this.panel25.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel25.Controls.Add(this.checkBoxParentChildRelationNoComments);
            this.panel25.Controls.Add(this.labelParentChildRelation);
            this.panel25.Location = new System.Drawing.Point(0, 288);
            this.panel25.Name = "panel25";
            this.panel25.Size = new System.Drawing.Size(144, 72);
            this.panel25.TabIndex = 8;
            // 
            // checkBoxParentChildRelationNoComments
            // 
            this.checkBoxParentChildRelationNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildRelationNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildRelationNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildRelationNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxParentChildRelationNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildRelationNoComments.Location = new System.Drawing.Point(8, 32);
            this.checkBoxParentChildRelationNoComments.Name = "checkBoxParentChildRelationNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildRelationNoComments, true);
            this.checkBoxParentChildRelationNoComments.Size = new System.Drawing.Size(144, 16);
            this.checkBoxParentChildRelationNoComments.TabIndex = 1;
            this.checkBoxParentChildRelationNoComments.Text = "Ingen bemærkninger";
            this.checkBoxParentChildRelationNoComments.UseVisualStyleBackColor = false;
            this.checkBoxParentChildRelationNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxParentChildRelationNoComments.CheckedChanged += new System.EventHandler(this.checkBoxParentChildRelationNoComments_CheckedChanged);
            // 
            // labelParentChildRelation
            // 
            this.labelParentChildRelation.BackColor = System.Drawing.Color.Transparent;
            this.labelParentChildRelation.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelParentChildRelation.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelParentChildRelation.Location = new System.Drawing.Point(8, 8);
            this.labelParentChildRelation.Name = "labelParentChildRelation";
            this.labelParentChildRelation.Size = new System.Drawing.Size(120, 16);
            this.labelParentChildRelation.TabIndex = 0;
            this.labelParentChildRelation.Text = "Forældre/barn relation";
            // 
            // panel27
            // 
            this.panel27.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.panel27.BackColor = System.Drawing.Color.White;
            this.panel27.BackColor2 = System.Drawing.Color.White;
            this.panel27.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel27.Controls.Add(this.checkBoxMealReferral);
            this.panel27.Location = new System.Drawing.Point(608, 216);
            this.panel27.Name = "panel27";
            this.panel27.Size = new System.Drawing.Size(71, 72);
            this.panel27.TabIndex = 7;
            // 
            // checkBoxMealReferral
            // 
            this.checkBoxMealReferral.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealReferral.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealReferral.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealReferral.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealReferral.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealReferral.Location = new System.Drawing.Point(8, 24);
            this.checkBoxMealReferral.Name = "checkBoxMealReferral";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealReferral, true);
            this.checkBoxMealReferral.Size = new System.Drawing.Size(56, 16);
            this.checkBoxMealReferral.TabIndex = 0;
            this.checkBoxMealReferral.Text = "Henvist";
            this.checkBoxMealReferral.UseVisualStyleBackColor = false;
            this.checkBoxMealReferral.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // panel20
            // 
            this.panel20.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel20.BackColor2 = System.Drawing.Color.White;
            this.panel20.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel20.Controls.Add(this.labelPhysicalActivity);
            this.panel20.Controls.Add(this.checkBoxPhysicalActivityNoComments);
            this.panel20.Location = new System.Drawing.Point(0, 160);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(144, 56);
            this.panel20.TabIndex = 2;
            // 
            // labelPhysicalActivity
            // 
            this.labelPhysicalActivity.BackColor = System.Drawing.Color.Transparent;
            this.labelPhysicalActivity.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPhysicalActivity.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPhysicalActivity.Location = new System.Drawing.Point(8, 8);
            this.labelPhysicalActivity.Name = "labelPhysicalActivity";
            this.labelPhysicalActivity.Size = new System.Drawing.Size(128, 16);
            this.labelPhysicalActivity.TabIndex = 0;
            this.labelPhysicalActivity.Text = "Fysisk aktivitet";
            // 
            // checkBoxPhysicalActivityNoComments
            // 
            this.checkBoxPhysicalActivityNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxPhysicalActivityNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxPhysicalActivityNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxPhysicalActivityNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxPhysicalActivityNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxPhysicalActivityNoComments.Location = new System.Drawing.Point(8, 24);
            this.checkBoxPhysicalActivityNoComments.Name = "checkBoxPhysicalActivityNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxPhysicalActivityNoComments, true);
            this.checkBoxPhysicalActivityNoComments.Size = new System.Drawing.Size(134, 16);
            this.checkBoxPhysicalActivityNoComments.TabIndex = 1;
            this.checkBoxPhysicalActivityNoComments.Text = "Ingen bemærkninger";
            this.checkBoxPhysicalActivityNoComments.UseVisualStyleBackColor = false;
            this.checkBoxPhysicalActivityNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxPhysicalActivityNoComments.CheckedChanged += new System.EventHandler(this.checkBoxPhysicalActivityNoComments_CheckedChanged);
            // 
            // panel21
            // 
            this.panel21.BackColor = System.Drawing.Color.White;
            this.panel21.BackColor2 = System.Drawing.Color.White;
            this.panel21.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel21.Controls.Add(this.labelMeal);
            this.panel21.Controls.Add(this.checkBoxMealNoComments);
            this.panel21.Controls.Add(this.labelParentChildIA);
            this.panel21.Location = new System.Drawing.Point(0, 216);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(144, 72);
            this.panel21.TabIndex = 5;
            // 
            // labelMeal
            // 
            this.labelMeal.BackColor = System.Drawing.Color.Transparent;
            this.labelMeal.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelMeal.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelMeal.Location = new System.Drawing.Point(8, 8);
            this.labelMeal.Name = "labelMeal";
            this.labelMeal.Size = new System.Drawing.Size(120, 24);
            this.labelMeal.TabIndex = 0;
            this.labelMeal.Text = "Mad og måltider";
            this.labelMeal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // checkBoxMealNoComments
            // 
            this.checkBoxMealNoComments.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMealNoComments.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMealNoComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMealNoComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMealNoComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMealNoComments.Location = new System.Drawing.Point(8, 40);
            this.checkBoxMealNoComments.Name = "checkBoxMealNoComments";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMealNoComments, true);
            this.checkBoxMealNoComments.Size = new System.Drawing.Size(134, 16);
            this.checkBoxMealNoComments.TabIndex = 1;
            this.checkBoxMealNoComments.Text = "Ingen bemærkninger";
            this.checkBoxMealNoComments.UseVisualStyleBackColor = false;
            this.checkBoxMealNoComments.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxMealNoComments.CheckedChanged += new System.EventHandler(this.checkBoxMealNoComments_CheckedChanged);
            // 
            // labelParentChildIA
            // 
            this.labelParentChildIA.BackColor = System.Drawing.Color.Transparent;
            this.labelParentChildIA.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelParentChildIA.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelParentChildIA.Location = new System.Drawing.Point(8, 144);
            this.labelParentChildIA.Name = "labelParentChildIA";
            this.labelParentChildIA.Size = new System.Drawing.Size(144, 32);
            this.labelParentChildIA.TabIndex = 2;
            this.labelParentChildIA.Text = "Forældre-barn kontakt og samspil";
            // 
            // panel24
            // 
            this.panel24.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(245)))), ((int)(((byte)(251)))), ((int)(((byte)(242)))));
            this.panel24.BackColor2 = System.Drawing.Color.White;
            this.panel24.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel24.Controls.Add(this.labelParentChildRelationComments);
            this.panel24.Controls.Add(this.textBoxParentChildRelationComments);
            this.panel24.Controls.Add(this.checkBoxParentChildRelationOther);
            this.panel24.Controls.Add(this.checkBoxParentChildRelationMentalCare);
            this.panel24.Controls.Add(this.checkBoxParentChildRelationPhysicalCare);
            this.panel24.Controls.Add(this.checkBoxParentChildRelationContact);
            this.panel24.Location = new System.Drawing.Point(144, 288);
            this.panel24.Name = "panel24";
            this.panel24.Size = new System.Drawing.Size(464, 72);
            this.panel24.TabIndex = 9;
            // 
            // labelParentChildRelationComments
            // 
            this.labelParentChildRelationComments.BackColor = System.Drawing.Color.Transparent;
            this.labelParentChildRelationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelParentChildRelationComments.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelParentChildRelationComments.Location = new System.Drawing.Point(8, 48);
            this.labelParentChildRelationComments.Name = "labelParentChildRelationComments";
            this.labelParentChildRelationComments.Size = new System.Drawing.Size(82, 16);
            this.labelParentChildRelationComments.TabIndex = 4;
            this.labelParentChildRelationComments.Text = "Bemærkninger";
            // 
            // textBoxParentChildRelationComments
            // 
            this.textBoxParentChildRelationComments.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxParentChildRelationComments.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxParentChildRelationComments.Location = new System.Drawing.Point(96, 48);
            this.textBoxParentChildRelationComments.MaxLength = 255;
            this.textBoxParentChildRelationComments.Name = "textBoxParentChildRelationComments";
            this.guiWatcher1.SetNotifyOnChange(this.textBoxParentChildRelationComments, true);
            this.textBoxParentChildRelationComments.Size = new System.Drawing.Size(360, 19);
            this.textBoxParentChildRelationComments.TabIndex = 5;
            // 
            // checkBoxParentChildRelationOther
            // 
            this.checkBoxParentChildRelationOther.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildRelationOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildRelationOther.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildRelationOther.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxParentChildRelationOther.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildRelationOther.Location = new System.Drawing.Point(224, 28);
            this.checkBoxParentChildRelationOther.Name = "checkBoxParentChildRelationOther";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildRelationOther, true);
            this.checkBoxParentChildRelationOther.Size = new System.Drawing.Size(257, 16);
            this.checkBoxParentChildRelationOther.TabIndex = 3;
            this.checkBoxParentChildRelationOther.Text = "Andet";
            this.checkBoxParentChildRelationOther.UseVisualStyleBackColor = false;
            this.checkBoxParentChildRelationOther.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxParentChildRelationMentalCare
            // 
            this.checkBoxParentChildRelationMentalCare.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildRelationMentalCare.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildRelationMentalCare.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildRelationMentalCare.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxParentChildRelationMentalCare.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildRelationMentalCare.Location = new System.Drawing.Point(8, 28);
            this.checkBoxParentChildRelationMentalCare.Name = "checkBoxParentChildRelationMentalCare";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildRelationMentalCare, true);
            this.checkBoxParentChildRelationMentalCare.Size = new System.Drawing.Size(232, 16);
            this.checkBoxParentChildRelationMentalCare.TabIndex = 2;
            this.checkBoxParentChildRelationMentalCare.Text = "Samspil mellem barn og forældre";
            this.checkBoxParentChildRelationMentalCare.UseVisualStyleBackColor = false;
            this.checkBoxParentChildRelationMentalCare.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxParentChildRelationPhysicalCare
            // 
            this.checkBoxParentChildRelationPhysicalCare.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildRelationPhysicalCare.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildRelationPhysicalCare.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildRelationPhysicalCare.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxParentChildRelationPhysicalCare.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildRelationPhysicalCare.Location = new System.Drawing.Point(224, 8);
            this.checkBoxParentChildRelationPhysicalCare.Name = "checkBoxParentChildRelationPhysicalCare";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildRelationPhysicalCare, true);
            this.checkBoxParentChildRelationPhysicalCare.Size = new System.Drawing.Size(257, 16);
            this.checkBoxParentChildRelationPhysicalCare.TabIndex = 1;
            this.checkBoxParentChildRelationPhysicalCare.Text = "Barnet motiveres og støttes af forældrene";
            this.checkBoxParentChildRelationPhysicalCare.UseVisualStyleBackColor = false;
            this.checkBoxParentChildRelationPhysicalCare.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // checkBoxParentChildRelationContact
            // 
            this.checkBoxParentChildRelationContact.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxParentChildRelationContact.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxParentChildRelationContact.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxParentChildRelationContact.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxParentChildRelationContact.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxParentChildRelationContact.Location = new System.Drawing.Point(8, 8);
            this.checkBoxParentChildRelationContact.Name = "checkBoxParentChildRelationContact";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxParentChildRelationContact, true);
            this.checkBoxParentChildRelationContact.Size = new System.Drawing.Size(216, 16);
            this.checkBoxParentChildRelationContact.TabIndex = 0;
            this.checkBoxParentChildRelationContact.Text = "Barnet søger støtte hos forældre";
            this.checkBoxParentChildRelationContact.UseVisualStyleBackColor = false;
            this.checkBoxParentChildRelationContact.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            // 
            // labelHealthReview
            // 
            this.labelHealthReview.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.labelHealthReview.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.labelHealthReview.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelHealthReview.Location = new System.Drawing.Point(0, 0);
            this.labelHealthReview.Name = "labelHealthReview";
            this.labelHealthReview.Size = new System.Drawing.Size(678, 16);
            this.labelHealthReview.TabIndex = 0;
            this.labelHealthReview.Text = "Sundhedssamtalen / Opfølgning på invitationen";
            this.labelHealthReview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // panelBottom
            // 
            this.panelBottom.BackColor = System.Drawing.Color.White;
            this.panelBottom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelBottom.Controls.Add(this.labelConclusion);
            this.panelBottom.Controls.Add(this.buttonSave);
            this.panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panelBottom.Location = new System.Drawing.Point(0, 468);
            this.panelBottom.Name = "panelBottom";
            this.panelBottom.Size = new System.Drawing.Size(680, 40);
            this.panelBottom.TabIndex = 1;
            // 
            // labelConclusion
            // 
            this.labelConclusion.BackColor = System.Drawing.Color.Transparent;
            this.labelConclusion.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelConclusion.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelConclusion.Location = new System.Drawing.Point(8, 8);
            this.labelConclusion.Name = "labelConclusion";
            this.labelConclusion.Size = new System.Drawing.Size(248, 16);
            this.labelConclusion.TabIndex = 0;
            this.labelConclusion.Text = "Vejledning og konklusion skrives i kontinuationen";
            // 
            // buttonSave
            // 
            this.buttonSave.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.buttonSave.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonSave.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonSave.Location = new System.Drawing.Point(584, 8);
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
            this.panelTop.Controls.Add(this.labelValidatingClassLevel);
            this.panelTop.Controls.Add(this.checkBoxFirstGrade);
            this.panelTop.Controls.Add(this.checkBoxZeroGrade);
            this.panelTop.Controls.Add(this.labelIntroductorySchoolingationTactileSensingGrade);
            this.panelTop.Controls.Add(this.validatingPresentLabel);
            this.panelTop.Controls.Add(this.checkBoxChildAlone);
            this.panelTop.Controls.Add(this.simpleDateTimePickerPreSchoolHealthVisitationDate);
            this.panelTop.Controls.Add(this.labelPreSchoolHealthCreatedBy);
            this.panelTop.Controls.Add(this.labelPreSchoolHealthCreatedDate);
            this.panelTop.Controls.Add(this.checkBoxOthersPresent);
            this.panelTop.Controls.Add(this.checkBoxFatherPresent);
            this.panelTop.Controls.Add(this.checkBoxMotherPresent);
            this.panelTop.Controls.Add(this.labelPresent);
            this.panelTop.Controls.Add(this.labelPreSchoolHealthVisitationDate);
            this.panelTop.Controls.Add(this.labelPreSchoolHealthTitle);
            this.panelTop.Controls.Add(this.labelPreSchoolHealthCreatedDateDate);
            this.panelTop.Controls.Add(this.labelPreSchoolHealthCreatedByValue);
            this.panelTop.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTop.Location = new System.Drawing.Point(0, 0);
            this.panelTop.Name = "panelTop";
            this.panelTop.Size = new System.Drawing.Size(680, 56);
            this.panelTop.TabIndex = 0;
            // 
            // validatingPresentLabel
            // 
            this.validatingPresentLabel.BackColor = System.Drawing.Color.Transparent;
            this.validatingPresentLabel.Font = new System.Drawing.Font("Verdana", 7F);
            this.validatingPresentLabel.ForeColor = System.Drawing.Color.Black;
            this.validatingPresentLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.validatingPresentLabel.Location = new System.Drawing.Point(205, 32);
            this.validatingPresentLabel.Name = "validatingPresentLabel";
            this.validatingPresentLabel.Size = new System.Drawing.Size(10, 16);
            this.validatingPresentLabel.TabIndex = 17;
            this.validatingPresentLabel.Text = "A";
            this.validatingPresentLabel.Validating += new System.ComponentModel.CancelEventHandler(this.validatingSETLabel_Validating);
            // 
            // checkBoxChildAlone
            // 
            this.checkBoxChildAlone.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxChildAlone.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxChildAlone.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxChildAlone.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxChildAlone.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxChildAlone.Location = new System.Drawing.Point(460, 32);
            this.checkBoxChildAlone.Name = "checkBoxChildAlone";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxChildAlone, true);
            this.checkBoxChildAlone.Size = new System.Drawing.Size(79, 16);
            this.checkBoxChildAlone.TabIndex = 11;
            this.checkBoxChildAlone.Text = "Barn alene";
            this.checkBoxChildAlone.UseVisualStyleBackColor = false;
            this.checkBoxChildAlone.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxChildAlone.CheckedChanged += new System.EventHandler(this.checkBoxChildAlone_CheckedChanged);
            // 
            // simpleDateTimePickerPreSchoolHealthVisitationDate
            // 
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.FourDigitYear = false;
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.Location = new System.Drawing.Point(120, 32);
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.Name = "simpleDateTimePickerPreSchoolHealthVisitationDate";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerPreSchoolHealthVisitationDate, true);
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.Size = new System.Drawing.Size(53, 16);
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.TabIndex = 6;
            this.simpleDateTimePickerPreSchoolHealthVisitationDate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelPreSchoolHealthCreatedBy
            // 
            this.labelPreSchoolHealthCreatedBy.BackColor = System.Drawing.Color.Transparent;
            this.labelPreSchoolHealthCreatedBy.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPreSchoolHealthCreatedBy.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelPreSchoolHealthCreatedBy.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPreSchoolHealthCreatedBy.Location = new System.Drawing.Point(368, 8);
            this.labelPreSchoolHealthCreatedBy.Name = "labelPreSchoolHealthCreatedBy";
            this.labelPreSchoolHealthCreatedBy.Size = new System.Drawing.Size(16, 16);
            this.labelPreSchoolHealthCreatedBy.TabIndex = 3;
            this.labelPreSchoolHealthCreatedBy.Text = "Af";
            // 
            // labelPreSchoolHealthCreatedDate
            // 
            this.labelPreSchoolHealthCreatedDate.BackColor = System.Drawing.Color.Transparent;
            this.labelPreSchoolHealthCreatedDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPreSchoolHealthCreatedDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelPreSchoolHealthCreatedDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPreSchoolHealthCreatedDate.Location = new System.Drawing.Point(216, 8);
            this.labelPreSchoolHealthCreatedDate.Name = "labelPreSchoolHealthCreatedDate";
            this.labelPreSchoolHealthCreatedDate.Size = new System.Drawing.Size(72, 16);
            this.labelPreSchoolHealthCreatedDate.TabIndex = 1;
            this.labelPreSchoolHealthCreatedDate.Text = "Opret dato";
            // 
            // checkBoxOthersPresent
            // 
            this.checkBoxOthersPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxOthersPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxOthersPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxOthersPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxOthersPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxOthersPresent.Location = new System.Drawing.Point(410, 32);
            this.checkBoxOthersPresent.Name = "checkBoxOthersPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxOthersPresent, true);
            this.checkBoxOthersPresent.Size = new System.Drawing.Size(56, 16);
            this.checkBoxOthersPresent.TabIndex = 10;
            this.checkBoxOthersPresent.Text = "Andre";
            this.checkBoxOthersPresent.UseVisualStyleBackColor = false;
            this.checkBoxOthersPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxOthersPresent.CheckedChanged += new System.EventHandler(this.checkBoxPresent_CheckedChanged);
            // 
            // checkBoxFatherPresent
            // 
            this.checkBoxFatherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFatherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFatherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFatherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxFatherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxFatherPresent.Location = new System.Drawing.Point(331, 32);
            this.checkBoxFatherPresent.Name = "checkBoxFatherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxFatherPresent, true);
            this.checkBoxFatherPresent.Size = new System.Drawing.Size(97, 16);
            this.checkBoxFatherPresent.TabIndex = 9;
            this.checkBoxFatherPresent.Text = "Far/partner";
            this.checkBoxFatherPresent.UseVisualStyleBackColor = false;
            this.checkBoxFatherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxFatherPresent.CheckedChanged += new System.EventHandler(this.checkBoxPresent_CheckedChanged);
            // 
            // checkBoxMotherPresent
            // 
            this.checkBoxMotherPresent.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxMotherPresent.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxMotherPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxMotherPresent.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxMotherPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxMotherPresent.Location = new System.Drawing.Point(288, 32);
            this.checkBoxMotherPresent.Name = "checkBoxMotherPresent";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxMotherPresent, true);
            this.checkBoxMotherPresent.Size = new System.Drawing.Size(48, 16);
            this.checkBoxMotherPresent.TabIndex = 8;
            this.checkBoxMotherPresent.Text = "Mor";
            this.checkBoxMotherPresent.UseVisualStyleBackColor = false;
            this.checkBoxMotherPresent.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxMotherPresent.CheckedChanged += new System.EventHandler(this.checkBoxPresent_CheckedChanged);
            // 
            // labelPresent
            // 
            this.labelPresent.BackColor = System.Drawing.Color.Transparent;
            this.labelPresent.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPresent.Location = new System.Drawing.Point(216, 32);
            this.labelPresent.Name = "labelPresent";
            this.labelPresent.Size = new System.Drawing.Size(64, 16);
            this.labelPresent.TabIndex = 7;
            this.labelPresent.Text = "Til stede";
            // 
            // labelPreSchoolHealthVisitationDate
            // 
            this.labelPreSchoolHealthVisitationDate.BackColor = System.Drawing.Color.Transparent;
            this.labelPreSchoolHealthVisitationDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPreSchoolHealthVisitationDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPreSchoolHealthVisitationDate.Location = new System.Drawing.Point(8, 32);
            this.labelPreSchoolHealthVisitationDate.Name = "labelPreSchoolHealthVisitationDate";
            this.labelPreSchoolHealthVisitationDate.Size = new System.Drawing.Size(104, 16);
            this.labelPreSchoolHealthVisitationDate.TabIndex = 5;
            this.labelPreSchoolHealthVisitationDate.Text = "Undersøgelsesdato";
            // 
            // labelPreSchoolHealthTitle
            // 
            this.labelPreSchoolHealthTitle.BackColor = System.Drawing.Color.Transparent;
            this.labelPreSchoolHealthTitle.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPreSchoolHealthTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPreSchoolHealthTitle.Location = new System.Drawing.Point(8, 8);
            this.labelPreSchoolHealthTitle.Name = "labelPreSchoolHealthTitle";
            this.labelPreSchoolHealthTitle.Size = new System.Drawing.Size(104, 16);
            this.labelPreSchoolHealthTitle.TabIndex = 0;
            this.labelPreSchoolHealthTitle.Text = "Indskolingssamtalen";
            // 
            // labelPreSchoolHealthCreatedDateDate
            // 
            this.labelPreSchoolHealthCreatedDateDate.BackColor = System.Drawing.Color.Transparent;
            this.labelPreSchoolHealthCreatedDateDate.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPreSchoolHealthCreatedDateDate.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelPreSchoolHealthCreatedDateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPreSchoolHealthCreatedDateDate.Location = new System.Drawing.Point(288, 8);
            this.labelPreSchoolHealthCreatedDateDate.Name = "labelPreSchoolHealthCreatedDateDate";
            this.labelPreSchoolHealthCreatedDateDate.Size = new System.Drawing.Size(72, 16);
            this.labelPreSchoolHealthCreatedDateDate.TabIndex = 2;
            this.labelPreSchoolHealthCreatedDateDate.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelPreSchoolHealthCreatedByValue
            // 
            this.labelPreSchoolHealthCreatedByValue.BackColor = System.Drawing.Color.Transparent;
            this.labelPreSchoolHealthCreatedByValue.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelPreSchoolHealthCreatedByValue.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelPreSchoolHealthCreatedByValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelPreSchoolHealthCreatedByValue.Location = new System.Drawing.Point(400, 8);
            this.labelPreSchoolHealthCreatedByValue.Name = "labelPreSchoolHealthCreatedByValue";
            this.labelPreSchoolHealthCreatedByValue.Size = new System.Drawing.Size(96, 16);
            this.labelPreSchoolHealthCreatedByValue.TabIndex = 4;
            this.labelPreSchoolHealthCreatedByValue.Text = "Login-navn";
            // 
            // preschoolHealthErrorProvider
            // 
            this.preschoolHealthErrorProvider.ContainerControl = this;
            // 
            // checkBoxFirstGrade
            // 
            this.checkBoxFirstGrade.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxFirstGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxFirstGrade.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxFirstGrade.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxFirstGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxFirstGrade.Location = new System.Drawing.Point(654, 32);
            this.checkBoxFirstGrade.Name = "checkBoxFirstGrade";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxFirstGrade, true);
            this.checkBoxFirstGrade.Size = new System.Drawing.Size(56, 16);
            this.checkBoxFirstGrade.TabIndex = 21;
            this.checkBoxFirstGrade.Text = "1. kl.";
            this.checkBoxFirstGrade.UseVisualStyleBackColor = false;
            this.checkBoxFirstGrade.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxFirstGrade.CheckedChanged += new System.EventHandler(this.checkBoxGrade_CheckedChanged);
            // 
            // checkBoxZeroGrade
            // 
            this.checkBoxZeroGrade.BackColor = System.Drawing.Color.Transparent;
            this.checkBoxZeroGrade.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.checkBoxZeroGrade.Font = new System.Drawing.Font("Verdana", 7F);
            this.checkBoxZeroGrade.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.checkBoxZeroGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.checkBoxZeroGrade.Location = new System.Drawing.Point(603, 32);
            this.checkBoxZeroGrade.Name = "checkBoxZeroGrade";
            this.guiWatcher1.SetNotifyOnChange(this.checkBoxZeroGrade, true);
            this.checkBoxZeroGrade.Size = new System.Drawing.Size(48, 16);
            this.checkBoxZeroGrade.TabIndex = 20;
            this.checkBoxZeroGrade.Text = "Bh.kl.";
            this.checkBoxZeroGrade.UseVisualStyleBackColor = false;
            this.checkBoxZeroGrade.Value = PrireRel.ObdeRa.Framework.choices.undetermined;
            this.checkBoxZeroGrade.CheckedChanged += new System.EventHandler(this.checkBoxGrade_CheckedChanged);
            // 
            // labelIntroductorySchoolingationTactileSensingGrade
            // 
            this.labelIntroductorySchoolingationTactileSensingGrade.BackColor = System.Drawing.Color.Transparent;
            this.labelIntroductorySchoolingationTactileSensingGrade.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelIntroductorySchoolingationTactileSensingGrade.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelIntroductorySchoolingationTactileSensingGrade.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelIntroductorySchoolingationTactileSensingGrade.Location = new System.Drawing.Point(544, 34);
            this.labelIntroductorySchoolingationTactileSensingGrade.Name = "labelIntroductorySchoolingationTactileSensingGrade";
            this.labelIntroductorySchoolingationTactileSensingGrade.Size = new System.Drawing.Size(64, 16);
            this.labelIntroductorySchoolingationTactileSensingGrade.TabIndex = 19;
            this.labelIntroductorySchoolingationTactileSensingGrade.Text = "Klassetrin";
            // 
            // labelValidatingClassLevel
            // 
            this.labelValidatingClassLevel.BackColor = System.Drawing.Color.Transparent;
            this.labelValidatingClassLevel.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelValidatingClassLevel.ForeColor = System.Drawing.Color.Black;
            this.labelValidatingClassLevel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelValidatingClassLevel.Location = new System.Drawing.Point(535, 34);
            this.labelValidatingClassLevel.Name = "labelValidatingClassLevel";
            this.labelValidatingClassLevel.Size = new System.Drawing.Size(10, 16);
            this.labelValidatingClassLevel.TabIndex = 22;
            this.labelValidatingClassLevel.Text = "A";
            // 
            // guiWatcher1
            // 
            this.guiWatcher1.ContentChanged += new System.EventHandler(this.guiWatcher1_ContentChanged);
            // 
            // ctrlPreSchoolHealth
            // 
            this.Controls.Add(this.panelMid);
            this.Controls.Add(this.panelBottom);
            this.Controls.Add(this.panelTop);
            this.Name = "ctrlPreSchoolHealth";
            this.Size = new System.Drawing.Size(680, 508);
            this.panelMid.ResumeLayout(false);
            this.panelEstablishingSchemaDetail.ResumeLayout(false);
            this.panel10.ResumeLayout(false);
            this.panel9.ResumeLayout(false);
            this.panel9.PerformLayout();
            this.panel8.ResumeLayout(false);
            this.panel5.ResumeLayout(false);
            this.panel17.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox7)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox8)).EndInit();
            this.panel22.ResumeLayout(false);
            this.panel22.PerformLayout();
            this.panel28.ResumeLayout(false);
            this.panel23.ResumeLayout(false);
            this.panel23.PerformLayout();
            this.panel25.ResumeLayout(false);
            this.panel27.ResumeLayout(false);
            this.panel20.ResumeLayout(false);
            this.panel21.ResumeLayout(false);
            this.panel24.ResumeLayout(false);
            this.panel24.PerformLayout();
            this.panelBottom.ResumeLayout(false);
            this.panelTop.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.preschoolHealthErrorProvider)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
