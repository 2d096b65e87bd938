using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Text;
using System.Windows.Forms;

using NullableTypes;
using PrireRel.ObdeRa.Framework;
using PrireRel.ObdeRa.Controls;

namespace PrireRel.ObdeRa.Parent.UI.BrilatoSchema
{
    public partial class BrilatoSchemaControl : System.Windows.Forms.UserControl
    {
        #region Component Designer generated code

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(BrilatoSchemaControl));
            panelBottom = new PrireRel.ObdeRa.Controls.Panel();
            label1 = new PrireRel.ObdeRa.Controls.Label();
            buttonctrlBrilatoSave = new PrireRel.ObdeRa.Controls.Button();
            panelMid = new System.Windows.Forms.Panel();
            panelBrilatoDetail = new System.Windows.Forms.Panel();
            panel45 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ13_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ13_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ13_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ13_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel46 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ13Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel1 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ12_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ12_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ12_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ12_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel47 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato13 = new PrireRel.ObdeRa.Controls.Label();
            panel42 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ10_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ10_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ10_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ10_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel4 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ12Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel43 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ10Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel5 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ11_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ11_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ11_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ11_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel6 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato12 = new PrireRel.ObdeRa.Controls.Label();
            panel36 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ9_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ9_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ9_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ9_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel7 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ11Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel44 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato10 = new PrireRel.ObdeRa.Controls.Label();
            panel8 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato11 = new PrireRel.ObdeRa.Controls.Label();
            panel40 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ9Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel31 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ8_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ8_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ8_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ8_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel41 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato9 = new PrireRel.ObdeRa.Controls.Label();
            panel34 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ8Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel28 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ7_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ7_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ7_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ7_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel35 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato8 = new PrireRel.ObdeRa.Controls.Label();
            panel29 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ7Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel24 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ6_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ6_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ6_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ6_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel30 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato7 = new PrireRel.ObdeRa.Controls.Label();
            panel20 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ5_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ5_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ5_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ5_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel25 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ6Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel22 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ5Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel26 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato6 = new PrireRel.ObdeRa.Controls.Label();
            panel15 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ4_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ4_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ4_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ4_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel23 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato5 = new PrireRel.ObdeRa.Controls.Label();
            panel16 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ4Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel12 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ3_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ3_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ3_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ3_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel17 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato4 = new PrireRel.ObdeRa.Controls.Label();
            panel13 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ3Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel9 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ2_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ2_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ2_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ2_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel14 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato3 = new PrireRel.ObdeRa.Controls.Label();
            panel10 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ2Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel11 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato2 = new PrireRel.ObdeRa.Controls.Label();
            panel37 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxBrilatoSummarizeScore = new PrireRel.ObdeRa.Controls.TextBox();
            labelBrilatoSummarizeScore = new PrireRel.ObdeRa.Controls.Label();
            panel38 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato14Summarize = new PrireRel.ObdeRa.Controls.Label();
            panel39 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxBrilatoSummarizeReasons = new PrireRel.ObdeRa.Controls.TextBox();
            checkBoxBrilatoSummarizeReasons = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxBrilatoSummarizeReference = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxBrilatoSummarizeNoFillIn = new PrireRel.ObdeRa.Controls.CheckBox();
            panel33 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxQ1Score = new PrireRel.ObdeRa.Controls.TextBox();
            panel21 = new PrireRel.ObdeRa.Controls.Panel();
            panel19 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilatoScore = new PrireRel.ObdeRa.Controls.Label();
            panel18 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilatoLastWeek = new PrireRel.ObdeRa.Controls.Label();
            panel2 = new PrireRel.ObdeRa.Controls.Panel();
            textBoxBrilatoMumAge = new PrireRel.ObdeRa.Controls.TextBox();
            labelBrilatoMumAge = new PrireRel.ObdeRa.Controls.Label();
            textBoxBrilatoChildAge = new PrireRel.ObdeRa.Controls.TextBox();
            labelBrilatoChildAge = new PrireRel.ObdeRa.Controls.Label();
            checkBoxBrilatoSecondBorn = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxBrilatoFirstBorn = new PrireRel.ObdeRa.Controls.CheckBox();
            labelMumAgeUnit = new PrireRel.ObdeRa.Controls.Label();
            labelChildAgeUnit = new PrireRel.ObdeRa.Controls.Label();
            panel3 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilatoGenerel = new PrireRel.ObdeRa.Controls.Label();
            panel27 = new PrireRel.ObdeRa.Controls.Panel();
            checkBoxQ1_1 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ1_2 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ1_3 = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxQ1_4 = new PrireRel.ObdeRa.Controls.CheckBox();
            panel32 = new PrireRel.ObdeRa.Controls.Panel();
            labelBrilato1Laugh = new PrireRel.ObdeRa.Controls.Label();
            panelTopBrilatoSchema = new PrireRel.ObdeRa.Controls.Panel();
            labelChildNameValue = new PrireRel.ObdeRa.Controls.Label();
            labelChildName = new PrireRel.ObdeRa.Controls.Label();
            labelCprValue = new PrireRel.ObdeRa.Controls.Label();
            labelCpr = new PrireRel.ObdeRa.Controls.Label();
            checkBoxBrilato3rdTime = new PrireRel.ObdeRa.Controls.CheckBox();
            simpleDateTimePickerBrilatoVisitationondate = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            labelctrBrilatoVisitCreator = new PrireRel.ObdeRa.Controls.Label();
            labelBrilatoCreateDate = new PrireRel.ObdeRa.Controls.Label();
            labelBrilatoVisitCreatorValue = new PrireRel.ObdeRa.Controls.Label();
            checkBoxBrilato2ndTime = new PrireRel.ObdeRa.Controls.CheckBox();
            checkBoxBrilato1stTime = new PrireRel.ObdeRa.Controls.CheckBox();
            labelBrilatoVisitationPresent = new PrireRel.ObdeRa.Controls.Label();
            labelBrilatoVisitationdate = new PrireRel.ObdeRa.Controls.Label();
            labelBrilatoVisitCreateDateValue = new PrireRel.ObdeRa.Controls.Label();
            labelBrilatoMorsPhysicalBehaviour = new PrireRel.ObdeRa.Controls.Label();
            guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(components);
            guiValidator1 = new PrireRel.Controls.GUIValidator(components);
            BrilatoErrorProvider = new System.Windows.Forms.ErrorProvider(components);
            panelBottom.SuspendLayout();
            panelMid.SuspendLayout();
            panelBrilatoDetail.SuspendLayout();
            panel45.SuspendLayout();
            panel46.SuspendLayout();
            panel1.SuspendLayout();
            panel47.SuspendLayout();
            panel42.SuspendLayout();
            panel4.SuspendLayout();
            panel43.SuspendLayout();
            panel5.SuspendLayout();
            panel6.SuspendLayout();
            panel36.SuspendLayout();
            panel7.SuspendLayout();
            panel44.SuspendLayout();
            panel8.SuspendLayout();
            panel40.SuspendLayout();
            panel31.SuspendLayout();
            panel41.SuspendLayout();
            panel34.SuspendLayout();
            panel28.SuspendLayout();
            panel35.SuspendLayout();
            panel29.SuspendLayout();
            panel24.SuspendLayout();
            panel30.SuspendLayout();
            panel20.SuspendLayout();
            panel25.SuspendLayout();
            panel22.SuspendLayout();
            panel26.SuspendLayout();
            panel15.SuspendLayout();
            panel23.SuspendLayout();
            panel16.SuspendLayout();
            panel12.SuspendLayout();
            panel17.SuspendLayout();
            panel13.SuspendLayout();
            panel9.SuspendLayout();
            panel14.SuspendLayout();
            panel10.SuspendLayout();
            panel11.SuspendLayout();
            panel37.SuspendLayout();
            panel38.SuspendLayout();
            panel39.SuspendLayout();
            panel33.SuspendLayout();
            panel19.SuspendLayout();
            panel18.SuspendLayout();
            panel2.SuspendLayout();
            panel3.SuspendLayout();
            panel27.SuspendLayout();
            panel32.SuspendLayout();
            panelTopBrilatoSchema.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(BrilatoErrorProvider)).BeginInit();
            this.SuspendLayout();
            // 
            // panelBottom
            // 
            panelBottom.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panelBottom.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panelBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panelBottom.Controls.Add(label1);
            panelBottom.Controls.Add(buttonctrlBrilatoSave);
            panelBottom.Dock = System.Windows.Forms.DockStyle.Bottom;
            panelBottom.Location = new System.Drawing.Point(0, 984);
            panelBottom.Name = "panelBottom";
            panelBottom.Size = new System.Drawing.Size(723, 48);
            panelBottom.TabIndex = 1;
            // 
            // label1
            // 
            label1.BackColor = System.Drawing.Color.Transparent;
            label1.Font = new System.Drawing.Font("Verdana", 7F);
            label1.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            label1.Location = new System.Drawing.Point(8, 8);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(304, 16);
            label1.TabIndex = 0;
            label1.Text = "Ref.: Brilatoskalaen, (Rutz, Rihmer, Dalteg)";
            // 
            // buttonctrlBrilatoSave
            // 
            buttonctrlBrilatoSave.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            buttonctrlBrilatoSave.BackColor = System.Drawing.Color.FromArgb(230, 248, 227);
            buttonctrlBrilatoSave.DialogResult = System.Windows.Forms.DialogResult.None;
            buttonctrlBrilatoSave.Enabled = false;
            buttonctrlBrilatoSave.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            buttonctrlBrilatoSave.Location = new System.Drawing.Point(627, 16);
            buttonctrlBrilatoSave.Name = "buttonctrlBrilatoSave";
            buttonctrlBrilatoSave.Size = new System.Drawing.Size(88, 20);
            buttonctrlBrilatoSave.TabIndex = 1;
            buttonctrlBrilatoSave.Text = "&Gem";
            buttonctrlBrilatoSave.UseVisualStyleBackColor = false;
            buttonctrlBrilatoSave.Click += new System.EventHandler(buttonctrlBrilatoSchemaSave_Click);
            // 
            // panelMid
            // 
            panelMid.AutoScroll = true;
            panelMid.Controls.Add(panelBrilatoDetail);
            panelMid.Dock = System.Windows.Forms.DockStyle.Fill;
            panelMid.Location = new System.Drawing.Point(0, 48);
            panelMid.Name = "panelMid";
            panelMid.Size = new System.Drawing.Size(723, 936);
            panelMid.TabIndex = 1;
            // 
            // panelBrilatoDetail
            // 
            panelBrilatoDetail.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panelBrilatoDetail.AutoScroll = true;
            panelBrilatoDetail.Controls.Add(panel45);
            panelBrilatoDetail.Controls.Add(panel46);
            panelBrilatoDetail.Controls.Add(panel1);
            panelBrilatoDetail.Controls.Add(panel47);
            panelBrilatoDetail.Controls.Add(panel42);
            panelBrilatoDetail.Controls.Add(panel4);
            panelBrilatoDetail.Controls.Add(panel43);
            panelBrilatoDetail.Controls.Add(panel5);
            panelBrilatoDetail.Controls.Add(panel6);
            panelBrilatoDetail.Controls.Add(panel36);
            panelBrilatoDetail.Controls.Add(panel7);
            panelBrilatoDetail.Controls.Add(panel44);
            panelBrilatoDetail.Controls.Add(panel8);
            panelBrilatoDetail.Controls.Add(panel40);
            panelBrilatoDetail.Controls.Add(panel31);
            panelBrilatoDetail.Controls.Add(panel41);
            panelBrilatoDetail.Controls.Add(panel34);
            panelBrilatoDetail.Controls.Add(panel28);
            panelBrilatoDetail.Controls.Add(panel35);
            panelBrilatoDetail.Controls.Add(panel29);
            panelBrilatoDetail.Controls.Add(panel24);
            panelBrilatoDetail.Controls.Add(panel30);
            panelBrilatoDetail.Controls.Add(panel20);
            panelBrilatoDetail.Controls.Add(panel25);
            panelBrilatoDetail.Controls.Add(panel22);
            panelBrilatoDetail.Controls.Add(panel26);
            panelBrilatoDetail.Controls.Add(panel15);
            panelBrilatoDetail.Controls.Add(panel23);
            panelBrilatoDetail.Controls.Add(panel16);
            panelBrilatoDetail.Controls.Add(panel12);
            panelBrilatoDetail.Controls.Add(panel17);
            panelBrilatoDetail.Controls.Add(panel13);
            panelBrilatoDetail.Controls.Add(panel9);
            panelBrilatoDetail.Controls.Add(panel14);
            panelBrilatoDetail.Controls.Add(panel10);
            panelBrilatoDetail.Controls.Add(panel11);
            panelBrilatoDetail.Controls.Add(panel37);
            panelBrilatoDetail.Controls.Add(panel38);
            panelBrilatoDetail.Controls.Add(panel39);
            panelBrilatoDetail.Controls.Add(panel33);
            panelBrilatoDetail.Controls.Add(panel21);
            panelBrilatoDetail.Controls.Add(panel19);
            panelBrilatoDetail.Controls.Add(panel18);
            panelBrilatoDetail.Controls.Add(panel2);
            panelBrilatoDetail.Controls.Add(panel3);
            panelBrilatoDetail.Controls.Add(panel27);
            panelBrilatoDetail.Controls.Add(panel32);
            panelBrilatoDetail.Location = new System.Drawing.Point(0, 0);
            panelBrilatoDetail.Name = "panelBrilatoDetail";
            panelBrilatoDetail.Size = new System.Drawing.Size(723, 936);
            panelBrilatoDetail.TabIndex = 0;
            // 
            // panel45
            // 
            panel45.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel45.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel45.BackColor2 = System.Drawing.Color.White;
            panel45.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel45.Controls.Add(checkBoxQ13_1);
            panel45.Controls.Add(checkBoxQ13_2);
            panel45.Controls.Add(checkBoxQ13_3);
            panel45.Controls.Add(checkBoxQ13_4);
            panel45.Location = new System.Drawing.Point(266, 808);
            panel45.Name = "panel45";
            panel45.Size = new System.Drawing.Size(386, 62);
            panel45.TabIndex = 31;
            // 
            // checkBoxQ13_1
            // 
            checkBoxQ13_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ13_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ13_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ13_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ13_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ13_1.Location = new System.Drawing.Point(5, 6);
            checkBoxQ13_1.Name = "checkBoxQ13_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ13_1, true);
            checkBoxQ13_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ13_1.TabIndex = 8;
            checkBoxQ13_1.Text = "Slet ikke";
            checkBoxQ13_1.UseVisualStyleBackColor = false;
            checkBoxQ13_1.Value = choices.undetermined;
            checkBoxQ13_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ13_2
            // 
            checkBoxQ13_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ13_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ13_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ13_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ13_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ13_2.Location = new System.Drawing.Point(145, 6);
            checkBoxQ13_2.Name = "checkBoxQ13_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ13_2, true);
            checkBoxQ13_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ13_2.TabIndex = 9;
            checkBoxQ13_2.Text = "Til en vis grad";
            checkBoxQ13_2.UseVisualStyleBackColor = false;
            checkBoxQ13_2.Value = choices.undetermined;
            checkBoxQ13_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ13_3
            // 
            checkBoxQ13_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ13_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ13_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ13_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ13_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ13_3.Location = new System.Drawing.Point(5, 28);
            checkBoxQ13_3.Name = "checkBoxQ13_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ13_3, true);
            checkBoxQ13_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ13_3.TabIndex = 10;
            checkBoxQ13_3.Text = "Passer meget godt";
            checkBoxQ13_3.UseVisualStyleBackColor = false;
            checkBoxQ13_3.Value = choices.undetermined;
            checkBoxQ13_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ13_4
            // 
            checkBoxQ13_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ13_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ13_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ13_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ13_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ13_4.Location = new System.Drawing.Point(145, 28);
            checkBoxQ13_4.Name = "checkBoxQ13_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ13_4, true);
            checkBoxQ13_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ13_4.TabIndex = 11;
            checkBoxQ13_4.Text = "I høj grad";
            checkBoxQ13_4.UseVisualStyleBackColor = false;
            checkBoxQ13_4.Value = choices.undetermined;
            checkBoxQ13_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel46
            // 
            panel46.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel46.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel46.BackColor2 = System.Drawing.Color.White;
            panel46.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel46.Controls.Add(textBoxQ13Score);
            panel46.Location = new System.Drawing.Point(652, 808);
            panel46.Name = "panel46";
            panel46.Size = new System.Drawing.Size(71, 62);
            panel46.TabIndex = 25;
            // 
            // textBoxQ13Score
            // 
            textBoxQ13Score.Enabled = false;
            textBoxQ13Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ13Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ13Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ13Score.Name = "textBoxQ13Score";
            textBoxQ13Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ13Score.TabIndex = 0;
            textBoxQ13Score.TabStop = false;
            // 
            // panel1
            // 
            panel1.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel1.BackColor = System.Drawing.Color.White;
            panel1.BackColor2 = System.Drawing.Color.White;
            panel1.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel1.Controls.Add(checkBoxQ12_1);
            panel1.Controls.Add(checkBoxQ12_2);
            panel1.Controls.Add(checkBoxQ12_3);
            panel1.Controls.Add(checkBoxQ12_4);
            panel1.Location = new System.Drawing.Point(266, 741);
            panel1.Name = "panel1";
            panel1.Size = new System.Drawing.Size(386, 67);
            panel1.TabIndex = 30;
            // 
            // checkBoxQ12_1
            // 
            checkBoxQ12_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ12_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ12_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ12_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ12_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ12_1.Location = new System.Drawing.Point(5, 6);
            checkBoxQ12_1.Name = "checkBoxQ12_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ12_1, true);
            checkBoxQ12_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ12_1.TabIndex = 8;
            checkBoxQ12_1.Text = "Slet ikke";
            checkBoxQ12_1.UseVisualStyleBackColor = false;
            checkBoxQ12_1.Value = choices.undetermined;
            checkBoxQ12_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ12_2
            // 
            checkBoxQ12_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ12_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ12_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ12_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ12_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ12_2.Location = new System.Drawing.Point(145, 6);
            checkBoxQ12_2.Name = "checkBoxQ12_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ12_2, true);
            checkBoxQ12_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ12_2.TabIndex = 9;
            checkBoxQ12_2.Text = "Til en vis grad";
            checkBoxQ12_2.UseVisualStyleBackColor = false;
            checkBoxQ12_2.Value = choices.undetermined;
            checkBoxQ12_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ12_3
            // 
            checkBoxQ12_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ12_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ12_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ12_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ12_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ12_3.Location = new System.Drawing.Point(5, 28);
            checkBoxQ12_3.Name = "checkBoxQ12_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ12_3, true);
            checkBoxQ12_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ12_3.TabIndex = 10;
            checkBoxQ12_3.Text = "Passer meget godt";
            checkBoxQ12_3.UseVisualStyleBackColor = false;
            checkBoxQ12_3.Value = choices.undetermined;
            checkBoxQ12_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ12_4
            // 
            checkBoxQ12_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ12_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ12_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ12_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ12_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ12_4.Location = new System.Drawing.Point(145, 28);
            checkBoxQ12_4.Name = "checkBoxQ12_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ12_4, true);
            checkBoxQ12_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ12_4.TabIndex = 11;
            checkBoxQ12_4.Text = "I høj grad";
            checkBoxQ12_4.UseVisualStyleBackColor = false;
            checkBoxQ12_4.Value = choices.undetermined;
            checkBoxQ12_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel47
            // 
            panel47.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel47.BackColor2 = System.Drawing.Color.White;
            panel47.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel47.Controls.Add(labelBrilato13);
            panel47.Location = new System.Drawing.Point(0, 808);
            panel47.Name = "panel47";
            panel47.Size = new System.Drawing.Size(266, 62);
            panel47.TabIndex = 24;
            // 
            // labelBrilato13
            // 
            labelBrilato13.BackColor = System.Drawing.Color.Transparent;
            labelBrilato13.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato13.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato13.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato13.Location = new System.Drawing.Point(8, 8);
            labelBrilato13.Name = "labelBrilato13";
            labelBrilato13.Size = new System.Drawing.Size(242, 49);
            labelBrilato13.TabIndex = 0;
            labelBrilato13.Text = "13. Er der i din biologiske familie tendens til misbrug, depression/nedtrykthed, forsøg på selvmord eller tilbøjelighed til en adfærd der indebærer fare?";
            // 
            // panel42
            // 
            panel42.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel42.BackColor = System.Drawing.Color.White;
            panel42.BackColor2 = System.Drawing.Color.White;
            panel42.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel42.Controls.Add(checkBoxQ10_1);
            panel42.Controls.Add(checkBoxQ10_2);
            panel42.Controls.Add(checkBoxQ10_3);
            panel42.Controls.Add(checkBoxQ10_4);
            panel42.Location = new System.Drawing.Point(266, 622);
            panel42.Name = "panel42";
            panel42.Size = new System.Drawing.Size(386, 67);
            panel42.TabIndex = 28;
            // 
            // checkBoxQ10_1
            // 
            checkBoxQ10_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ10_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ10_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ10_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ10_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ10_1.Location = new System.Drawing.Point(5, 6);
            checkBoxQ10_1.Name = "checkBoxQ10_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ10_1, true);
            checkBoxQ10_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ10_1.TabIndex = 8;
            checkBoxQ10_1.Text = "Slet ikke";
            checkBoxQ10_1.UseVisualStyleBackColor = false;
            checkBoxQ10_1.Value = choices.undetermined;
            checkBoxQ10_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ10_2
            // 
            checkBoxQ10_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ10_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ10_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ10_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ10_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ10_2.Location = new System.Drawing.Point(145, 6);
            checkBoxQ10_2.Name = "checkBoxQ10_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ10_2, true);
            checkBoxQ10_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ10_2.TabIndex = 9;
            checkBoxQ10_2.Text = "Til en vis grad";
            checkBoxQ10_2.UseVisualStyleBackColor = false;
            checkBoxQ10_2.Value = choices.undetermined;
            checkBoxQ10_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ10_3
            // 
            checkBoxQ10_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ10_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ10_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ10_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ10_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ10_3.Location = new System.Drawing.Point(5, 28);
            checkBoxQ10_3.Name = "checkBoxQ10_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ10_3, true);
            checkBoxQ10_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ10_3.TabIndex = 10;
            checkBoxQ10_3.Text = "Passer meget godt";
            checkBoxQ10_3.UseVisualStyleBackColor = false;
            checkBoxQ10_3.Value = choices.undetermined;
            checkBoxQ10_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ10_4
            // 
            checkBoxQ10_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ10_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ10_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ10_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ10_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ10_4.Location = new System.Drawing.Point(145, 28);
            checkBoxQ10_4.Name = "checkBoxQ10_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ10_4, true);
            checkBoxQ10_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ10_4.TabIndex = 11;
            checkBoxQ10_4.Text = "I høj grad";
            checkBoxQ10_4.UseVisualStyleBackColor = false;
            checkBoxQ10_4.Value = choices.undetermined;
            checkBoxQ10_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel4
            // 
            panel4.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel4.BackColor = System.Drawing.Color.White;
            panel4.BackColor2 = System.Drawing.Color.White;
            panel4.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel4.Controls.Add(textBoxQ12Score);
            panel4.Location = new System.Drawing.Point(652, 741);
            panel4.Name = "panel4";
            panel4.Size = new System.Drawing.Size(71, 67);
            panel4.TabIndex = 19;
            // 
            // textBoxQ12Score
            // 
            textBoxQ12Score.Enabled = false;
            textBoxQ12Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ12Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ12Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ12Score.Name = "textBoxQ12Score";
            textBoxQ12Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ12Score.TabIndex = 0;
            textBoxQ12Score.TabStop = false;
            // 
            // panel43
            // 
            panel43.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel43.BackColor = System.Drawing.Color.White;
            panel43.BackColor2 = System.Drawing.Color.White;
            panel43.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel43.Controls.Add(textBoxQ10Score);
            panel43.Location = new System.Drawing.Point(652, 622);
            panel43.Name = "panel43";
            panel43.Size = new System.Drawing.Size(71, 67);
            panel43.TabIndex = 13;
            // 
            // textBoxQ10Score
            // 
            textBoxQ10Score.Enabled = false;
            textBoxQ10Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ10Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ10Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ10Score.Name = "textBoxQ10Score";
            textBoxQ10Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ10Score.TabIndex = 0;
            textBoxQ10Score.TabStop = false;
            // 
            // panel5
            // 
            panel5.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel5.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel5.BackColor2 = System.Drawing.Color.White;
            panel5.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel5.Controls.Add(checkBoxQ11_1);
            panel5.Controls.Add(checkBoxQ11_2);
            panel5.Controls.Add(checkBoxQ11_3);
            panel5.Controls.Add(checkBoxQ11_4);
            panel5.Location = new System.Drawing.Point(266, 689);
            panel5.Name = "panel5";
            panel5.Size = new System.Drawing.Size(386, 52);
            panel5.TabIndex = 29;
            // 
            // checkBoxQ11_1
            // 
            checkBoxQ11_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ11_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ11_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ11_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ11_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ11_1.Location = new System.Drawing.Point(5, 6);
            checkBoxQ11_1.Name = "checkBoxQ11_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ11_1, true);
            checkBoxQ11_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ11_1.TabIndex = 8;
            checkBoxQ11_1.Text = "Slet ikke";
            checkBoxQ11_1.UseVisualStyleBackColor = false;
            checkBoxQ11_1.Value = choices.undetermined;
            checkBoxQ11_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ11_2
            // 
            checkBoxQ11_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ11_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ11_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ11_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ11_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ11_2.Location = new System.Drawing.Point(145, 6);
            checkBoxQ11_2.Name = "checkBoxQ11_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ11_2, true);
            checkBoxQ11_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ11_2.TabIndex = 9;
            checkBoxQ11_2.Text = "Til en vis grad";
            checkBoxQ11_2.UseVisualStyleBackColor = false;
            checkBoxQ11_2.Value = choices.undetermined;
            checkBoxQ11_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ11_3
            // 
            checkBoxQ11_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ11_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ11_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ11_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ11_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ11_3.Location = new System.Drawing.Point(5, 28);
            checkBoxQ11_3.Name = "checkBoxQ11_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ11_3, true);
            checkBoxQ11_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ11_3.TabIndex = 10;
            checkBoxQ11_3.Text = "Passer meget godt";
            checkBoxQ11_3.UseVisualStyleBackColor = false;
            checkBoxQ11_3.Value = choices.undetermined;
            checkBoxQ11_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ11_4
            // 
            checkBoxQ11_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ11_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ11_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ11_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ11_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ11_4.Location = new System.Drawing.Point(145, 28);
            checkBoxQ11_4.Name = "checkBoxQ11_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ11_4, true);
            checkBoxQ11_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ11_4.TabIndex = 11;
            checkBoxQ11_4.Text = "I høj grad";
            checkBoxQ11_4.UseVisualStyleBackColor = false;
            checkBoxQ11_4.Value = choices.undetermined;
            checkBoxQ11_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel6
            // 
            panel6.BackColor = System.Drawing.Color.White;
            panel6.BackColor2 = System.Drawing.Color.White;
            panel6.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel6.Controls.Add(labelBrilato12);
            panel6.Location = new System.Drawing.Point(0, 741);
            panel6.Name = "panel6";
            panel6.Size = new System.Drawing.Size(266, 67);
            panel6.TabIndex = 18;
            // 
            // labelBrilato12
            // 
            labelBrilato12.BackColor = System.Drawing.Color.Transparent;
            labelBrilato12.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato12.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato12.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato12.Location = new System.Drawing.Point(8, 8);
            labelBrilato12.Name = "labelBrilato12";
            labelBrilato12.Size = new System.Drawing.Size(241, 53);
            labelBrilato12.TabIndex = 0;
            labelBrilato12.Text = "12. Har du selv eller andre bemærket, at du har større tendens til selvmedlidenhed, til at være klagende eller til at virke ynkelig?";
            // 
            // panel36
            // 
            panel36.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel36.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel36.BackColor2 = System.Drawing.Color.White;
            panel36.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel36.Controls.Add(checkBoxQ9_1);
            panel36.Controls.Add(checkBoxQ9_2);
            panel36.Controls.Add(checkBoxQ9_3);
            panel36.Controls.Add(checkBoxQ9_4);
            panel36.Location = new System.Drawing.Point(266, 534);
            panel36.Name = "panel36";
            panel36.Size = new System.Drawing.Size(386, 88);
            panel36.TabIndex = 27;
            // 
            // checkBoxQ9_1
            // 
            checkBoxQ9_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ9_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ9_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ9_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ9_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ9_1.Location = new System.Drawing.Point(6, 8);
            checkBoxQ9_1.Name = "checkBoxQ9_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ9_1, true);
            checkBoxQ9_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ9_1.TabIndex = 8;
            checkBoxQ9_1.Text = "Slet ikke";
            checkBoxQ9_1.UseVisualStyleBackColor = false;
            checkBoxQ9_1.Value = choices.undetermined;
            checkBoxQ9_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ9_2
            // 
            checkBoxQ9_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ9_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ9_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ9_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ9_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ9_2.Location = new System.Drawing.Point(146, 8);
            checkBoxQ9_2.Name = "checkBoxQ9_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ9_2, true);
            checkBoxQ9_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ9_2.TabIndex = 9;
            checkBoxQ9_2.Text = "Til en vis grad";
            checkBoxQ9_2.UseVisualStyleBackColor = false;
            checkBoxQ9_2.Value = choices.undetermined;
            checkBoxQ9_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ9_3
            // 
            checkBoxQ9_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ9_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ9_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ9_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ9_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ9_3.Location = new System.Drawing.Point(6, 30);
            checkBoxQ9_3.Name = "checkBoxQ9_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ9_3, true);
            checkBoxQ9_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ9_3.TabIndex = 10;
            checkBoxQ9_3.Text = "Passer meget godt";
            checkBoxQ9_3.UseVisualStyleBackColor = false;
            checkBoxQ9_3.Value = choices.undetermined;
            checkBoxQ9_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ9_4
            // 
            checkBoxQ9_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ9_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ9_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ9_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ9_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ9_4.Location = new System.Drawing.Point(146, 30);
            checkBoxQ9_4.Name = "checkBoxQ9_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ9_4, true);
            checkBoxQ9_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ9_4.TabIndex = 11;
            checkBoxQ9_4.Text = "I høj grad";
            checkBoxQ9_4.UseVisualStyleBackColor = false;
            checkBoxQ9_4.Value = choices.undetermined;
            checkBoxQ9_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel7
            // 
            panel7.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel7.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel7.BackColor2 = System.Drawing.Color.White;
            panel7.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel7.Controls.Add(textBoxQ11Score);
            panel7.Location = new System.Drawing.Point(652, 689);
            panel7.Name = "panel7";
            panel7.Size = new System.Drawing.Size(71, 52);
            panel7.TabIndex = 22;
            // 
            // textBoxQ11Score
            // 
            textBoxQ11Score.Enabled = false;
            textBoxQ11Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ11Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ11Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ11Score.Name = "textBoxQ11Score";
            textBoxQ11Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ11Score.TabIndex = 0;
            textBoxQ11Score.TabStop = false;
            // 
            // panel44
            // 
            panel44.BackColor = System.Drawing.Color.White;
            panel44.BackColor2 = System.Drawing.Color.White;
            panel44.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel44.Controls.Add(labelBrilato10);
            panel44.Location = new System.Drawing.Point(0, 622);
            panel44.Name = "panel44";
            panel44.Size = new System.Drawing.Size(266, 67);
            panel44.TabIndex = 12;
            // 
            // labelBrilato10
            // 
            labelBrilato10.BackColor = System.Drawing.Color.Transparent;
            labelBrilato10.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato10.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato10.Location = new System.Drawing.Point(8, 8);
            labelBrilato10.Name = "labelBrilato10";
            labelBrilato10.Size = new System.Drawing.Size(243, 51);
            labelBrilato10.TabIndex = 0;
            labelBrilato10.Text = "10. Føler du, at din opførsel er ændret på en sådan måde at hverken du selv eller andre kan genkende dig, og at du er svær at have med at gøre?";
            // 
            // panel8
            // 
            panel8.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel8.BackColor2 = System.Drawing.Color.White;
            panel8.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel8.Controls.Add(labelBrilato11);
            panel8.Location = new System.Drawing.Point(0, 689);
            panel8.Name = "panel8";
            panel8.Size = new System.Drawing.Size(266, 52);
            panel8.TabIndex = 21;
            // 
            // labelBrilato11
            // 
            labelBrilato11.BackColor = System.Drawing.Color.Transparent;
            labelBrilato11.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato11.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato11.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato11.Location = new System.Drawing.Point(8, 8);
            labelBrilato11.Name = "labelBrilato11";
            labelBrilato11.Size = new System.Drawing.Size(241, 39);
            labelBrilato11.TabIndex = 0;
            labelBrilato11.Text = "11. Har du følt dig eller har andre opfattet dig som dyster, negativ eller præget af håbløshed hvor alt ser sort ud?";
            // 
            // panel40
            // 
            panel40.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel40.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel40.BackColor2 = System.Drawing.Color.White;
            panel40.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel40.Controls.Add(textBoxQ9Score);
            panel40.Location = new System.Drawing.Point(652, 534);
            panel40.Name = "panel40";
            panel40.Size = new System.Drawing.Size(71, 88);
            panel40.TabIndex = 16;
            // 
            // textBoxQ9Score
            // 
            textBoxQ9Score.Enabled = false;
            textBoxQ9Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ9Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ9Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ9Score.Name = "textBoxQ9Score";
            textBoxQ9Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ9Score.TabIndex = 0;
            textBoxQ9Score.TabStop = false;
            // 
            // panel31
            // 
            panel31.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel31.BackColor = System.Drawing.Color.White;
            panel31.BackColor2 = System.Drawing.Color.White;
            panel31.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel31.Controls.Add(checkBoxQ8_1);
            panel31.Controls.Add(checkBoxQ8_2);
            panel31.Controls.Add(checkBoxQ8_3);
            panel31.Controls.Add(checkBoxQ8_4);
            panel31.Location = new System.Drawing.Point(266, 478);
            panel31.Name = "panel31";
            panel31.Size = new System.Drawing.Size(386, 56);
            panel31.TabIndex = 26;
            // 
            // checkBoxQ8_1
            // 
            checkBoxQ8_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ8_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ8_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ8_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ8_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ8_1.Location = new System.Drawing.Point(5, 8);
            checkBoxQ8_1.Name = "checkBoxQ8_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ8_1, true);
            checkBoxQ8_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ8_1.TabIndex = 4;
            checkBoxQ8_1.Text = "Slet ikke";
            checkBoxQ8_1.UseVisualStyleBackColor = false;
            checkBoxQ8_1.Value = choices.undetermined;
            checkBoxQ8_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ8_2
            // 
            checkBoxQ8_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ8_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ8_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ8_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ8_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ8_2.Location = new System.Drawing.Point(145, 8);
            checkBoxQ8_2.Name = "checkBoxQ8_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ8_2, true);
            checkBoxQ8_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ8_2.TabIndex = 5;
            checkBoxQ8_2.Text = "Til en vis grad";
            checkBoxQ8_2.UseVisualStyleBackColor = false;
            checkBoxQ8_2.Value = choices.undetermined;
            checkBoxQ8_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ8_3
            // 
            checkBoxQ8_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ8_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ8_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ8_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ8_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ8_3.Location = new System.Drawing.Point(5, 30);
            checkBoxQ8_3.Name = "checkBoxQ8_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ8_3, true);
            checkBoxQ8_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ8_3.TabIndex = 6;
            checkBoxQ8_3.Text = "Passer meget godt";
            checkBoxQ8_3.UseVisualStyleBackColor = false;
            checkBoxQ8_3.Value = choices.undetermined;
            checkBoxQ8_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ8_4
            // 
            checkBoxQ8_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ8_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ8_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ8_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ8_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ8_4.Location = new System.Drawing.Point(145, 30);
            checkBoxQ8_4.Name = "checkBoxQ8_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ8_4, true);
            checkBoxQ8_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ8_4.TabIndex = 7;
            checkBoxQ8_4.Text = "I høj grad";
            checkBoxQ8_4.UseVisualStyleBackColor = false;
            checkBoxQ8_4.Value = choices.undetermined;
            checkBoxQ8_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel41
            // 
            panel41.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel41.BackColor2 = System.Drawing.Color.White;
            panel41.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel41.Controls.Add(labelBrilato9);
            panel41.Location = new System.Drawing.Point(0, 534);
            panel41.Name = "panel41";
            panel41.Size = new System.Drawing.Size(266, 88);
            panel41.TabIndex = 15;
            // 
            // labelBrilato9
            // 
            labelBrilato9.BackColor = System.Drawing.Color.Transparent;
            labelBrilato9.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato9.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato9.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato9.Location = new System.Drawing.Point(8, 8);
            labelBrilato9.Name = "labelBrilato9";
            labelBrilato9.Size = new System.Drawing.Size(241, 77);
            labelBrilato9.TabIndex = 0;
            labelBrilato9.Text = resources.GetString("labelBrilato9.Text");
            // 
            // panel34
            // 
            panel34.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel34.BackColor = System.Drawing.Color.White;
            panel34.BackColor2 = System.Drawing.Color.White;
            panel34.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel34.Controls.Add(textBoxQ8Score);
            panel34.Location = new System.Drawing.Point(652, 478);
            panel34.Name = "panel34";
            panel34.Size = new System.Drawing.Size(71, 56);
            panel34.TabIndex = 13;
            // 
            // textBoxQ8Score
            // 
            textBoxQ8Score.Enabled = false;
            textBoxQ8Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ8Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ8Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ8Score.Name = "textBoxQ8Score";
            textBoxQ8Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ8Score.TabIndex = 0;
            textBoxQ8Score.TabStop = false;
            // 
            // panel28
            // 
            panel28.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel28.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel28.BackColor2 = System.Drawing.Color.White;
            panel28.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel28.Controls.Add(checkBoxQ7_1);
            panel28.Controls.Add(checkBoxQ7_2);
            panel28.Controls.Add(checkBoxQ7_3);
            panel28.Controls.Add(checkBoxQ7_4);
            panel28.Location = new System.Drawing.Point(266, 428);
            panel28.Name = "panel28";
            panel28.Size = new System.Drawing.Size(386, 50);
            panel28.TabIndex = 25;
            // 
            // checkBoxQ7_1
            // 
            checkBoxQ7_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ7_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ7_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ7_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ7_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ7_1.Location = new System.Drawing.Point(5, 3);
            checkBoxQ7_1.Name = "checkBoxQ7_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ7_1, true);
            checkBoxQ7_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ7_1.TabIndex = 4;
            checkBoxQ7_1.Text = "Slet ikke";
            checkBoxQ7_1.UseVisualStyleBackColor = false;
            checkBoxQ7_1.Value = choices.undetermined;
            checkBoxQ7_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ7_2
            // 
            checkBoxQ7_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ7_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ7_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ7_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ7_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ7_2.Location = new System.Drawing.Point(145, 3);
            checkBoxQ7_2.Name = "checkBoxQ7_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ7_2, true);
            checkBoxQ7_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ7_2.TabIndex = 5;
            checkBoxQ7_2.Text = "Til en vis grad";
            checkBoxQ7_2.UseVisualStyleBackColor = false;
            checkBoxQ7_2.Value = choices.undetermined;
            checkBoxQ7_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ7_3
            // 
            checkBoxQ7_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ7_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ7_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ7_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ7_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ7_3.Location = new System.Drawing.Point(5, 25);
            checkBoxQ7_3.Name = "checkBoxQ7_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ7_3, true);
            checkBoxQ7_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ7_3.TabIndex = 6;
            checkBoxQ7_3.Text = "Passer meget godt";
            checkBoxQ7_3.UseVisualStyleBackColor = false;
            checkBoxQ7_3.Value = choices.undetermined;
            checkBoxQ7_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ7_4
            // 
            checkBoxQ7_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ7_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ7_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ7_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ7_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ7_4.Location = new System.Drawing.Point(145, 25);
            checkBoxQ7_4.Name = "checkBoxQ7_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ7_4, true);
            checkBoxQ7_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ7_4.TabIndex = 7;
            checkBoxQ7_4.Text = "I høj grad";
            checkBoxQ7_4.UseVisualStyleBackColor = false;
            checkBoxQ7_4.Value = choices.undetermined;
            checkBoxQ7_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel35
            // 
            panel35.BackColor = System.Drawing.Color.White;
            panel35.BackColor2 = System.Drawing.Color.White;
            panel35.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel35.Controls.Add(labelBrilato8);
            panel35.Location = new System.Drawing.Point(0, 478);
            panel35.Name = "panel35";
            panel35.Size = new System.Drawing.Size(266, 56);
            panel35.TabIndex = 12;
            // 
            // labelBrilato8
            // 
            labelBrilato8.BackColor = System.Drawing.Color.Transparent;
            labelBrilato8.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato8.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato8.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato8.Location = new System.Drawing.Point(8, 8);
            labelBrilato8.Name = "labelBrilato8";
            labelBrilato8.Size = new System.Drawing.Size(240, 40);
            labelBrilato8.TabIndex = 0;
            labelBrilato8.Text = "8. Især om morgenen at have en følelse af uro/ængstelse/ubehag";
            // 
            // panel29
            // 
            panel29.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel29.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel29.BackColor2 = System.Drawing.Color.White;
            panel29.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel29.Controls.Add(textBoxQ7Score);
            panel29.Location = new System.Drawing.Point(652, 428);
            panel29.Name = "panel29";
            panel29.Size = new System.Drawing.Size(71, 50);
            panel29.TabIndex = 16;
            // 
            // textBoxQ7Score
            // 
            textBoxQ7Score.Enabled = false;
            textBoxQ7Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ7Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ7Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ7Score.Name = "textBoxQ7Score";
            textBoxQ7Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ7Score.TabIndex = 0;
            textBoxQ7Score.TabStop = false;
            // 
            // panel24
            // 
            panel24.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel24.BackColor = System.Drawing.Color.White;
            panel24.BackColor2 = System.Drawing.Color.White;
            panel24.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel24.Controls.Add(checkBoxQ6_1);
            panel24.Controls.Add(checkBoxQ6_2);
            panel24.Controls.Add(checkBoxQ6_3);
            panel24.Controls.Add(checkBoxQ6_4);
            panel24.Location = new System.Drawing.Point(266, 383);
            panel24.Name = "panel24";
            panel24.Size = new System.Drawing.Size(386, 45);
            panel24.TabIndex = 24;
            // 
            // checkBoxQ6_1
            // 
            checkBoxQ6_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ6_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ6_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ6_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ6_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ6_1.Location = new System.Drawing.Point(6, 3);
            checkBoxQ6_1.Name = "checkBoxQ6_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ6_1, true);
            checkBoxQ6_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ6_1.TabIndex = 4;
            checkBoxQ6_1.Text = "Slet ikke";
            checkBoxQ6_1.UseVisualStyleBackColor = false;
            checkBoxQ6_1.Value = choices.undetermined;
            checkBoxQ6_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ6_2
            // 
            checkBoxQ6_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ6_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ6_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ6_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ6_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ6_2.Location = new System.Drawing.Point(146, 3);
            checkBoxQ6_2.Name = "checkBoxQ6_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ6_2, true);
            checkBoxQ6_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ6_2.TabIndex = 5;
            checkBoxQ6_2.Text = "Til en vis grad";
            checkBoxQ6_2.UseVisualStyleBackColor = false;
            checkBoxQ6_2.Value = choices.undetermined;
            checkBoxQ6_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ6_3
            // 
            checkBoxQ6_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ6_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ6_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ6_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ6_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ6_3.Location = new System.Drawing.Point(6, 25);
            checkBoxQ6_3.Name = "checkBoxQ6_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ6_3, true);
            checkBoxQ6_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ6_3.TabIndex = 6;
            checkBoxQ6_3.Text = "Passer meget godt";
            checkBoxQ6_3.UseVisualStyleBackColor = false;
            checkBoxQ6_3.Value = choices.undetermined;
            checkBoxQ6_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ6_4
            // 
            checkBoxQ6_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ6_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ6_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ6_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ6_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ6_4.Location = new System.Drawing.Point(146, 25);
            checkBoxQ6_4.Name = "checkBoxQ6_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ6_4, true);
            checkBoxQ6_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ6_4.TabIndex = 7;
            checkBoxQ6_4.Text = "I høj grad";
            checkBoxQ6_4.UseVisualStyleBackColor = false;
            checkBoxQ6_4.Value = choices.undetermined;
            checkBoxQ6_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel30
            // 
            panel30.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel30.BackColor2 = System.Drawing.Color.White;
            panel30.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel30.Controls.Add(labelBrilato7);
            panel30.Location = new System.Drawing.Point(0, 428);
            panel30.Name = "panel30";
            panel30.Size = new System.Drawing.Size(266, 50);
            panel30.TabIndex = 15;
            // 
            // labelBrilato7
            // 
            labelBrilato7.BackColor = System.Drawing.Color.Transparent;
            labelBrilato7.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato7.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato7.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato7.Location = new System.Drawing.Point(8, 8);
            labelBrilato7.Name = "labelBrilato7";
            labelBrilato7.Size = new System.Drawing.Size(241, 38);
            labelBrilato7.TabIndex = 0;
            labelBrilato7.Text = "7. Søvnforstyrrelser: Sover for meget/for lidt/uroligt, besvær med at falde i søvn/vågner tidligt";
            // 
            // panel20
            // 
            panel20.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel20.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel20.BackColor2 = System.Drawing.Color.White;
            panel20.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel20.Controls.Add(checkBoxQ5_1);
            panel20.Controls.Add(checkBoxQ5_2);
            panel20.Controls.Add(checkBoxQ5_3);
            panel20.Controls.Add(checkBoxQ5_4);
            panel20.Location = new System.Drawing.Point(266, 337);
            panel20.Name = "panel20";
            panel20.Size = new System.Drawing.Size(386, 46);
            panel20.TabIndex = 23;
            // 
            // checkBoxQ5_1
            // 
            checkBoxQ5_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ5_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ5_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ5_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ5_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ5_1.Location = new System.Drawing.Point(6, 4);
            checkBoxQ5_1.Name = "checkBoxQ5_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ5_1, true);
            checkBoxQ5_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ5_1.TabIndex = 4;
            checkBoxQ5_1.Text = "Slet ikke";
            checkBoxQ5_1.UseVisualStyleBackColor = false;
            checkBoxQ5_1.Value = choices.undetermined;
            checkBoxQ5_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ5_2
            // 
            checkBoxQ5_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ5_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ5_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ5_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ5_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ5_2.Location = new System.Drawing.Point(146, 4);
            checkBoxQ5_2.Name = "checkBoxQ5_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ5_2, true);
            checkBoxQ5_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ5_2.TabIndex = 5;
            checkBoxQ5_2.Text = "Til en vis grad";
            checkBoxQ5_2.UseVisualStyleBackColor = false;
            checkBoxQ5_2.Value = choices.undetermined;
            checkBoxQ5_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ5_3
            // 
            checkBoxQ5_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ5_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ5_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ5_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ5_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ5_3.Location = new System.Drawing.Point(6, 26);
            checkBoxQ5_3.Name = "checkBoxQ5_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ5_3, true);
            checkBoxQ5_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ5_3.TabIndex = 6;
            checkBoxQ5_3.Text = "Passer meget godt";
            checkBoxQ5_3.UseVisualStyleBackColor = false;
            checkBoxQ5_3.Value = choices.undetermined;
            checkBoxQ5_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ5_4
            // 
            checkBoxQ5_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ5_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ5_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ5_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ5_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ5_4.Location = new System.Drawing.Point(146, 26);
            checkBoxQ5_4.Name = "checkBoxQ5_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ5_4, true);
            checkBoxQ5_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ5_4.TabIndex = 7;
            checkBoxQ5_4.Text = "I høj grad";
            checkBoxQ5_4.UseVisualStyleBackColor = false;
            checkBoxQ5_4.Value = choices.undetermined;
            checkBoxQ5_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel25
            // 
            panel25.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel25.BackColor = System.Drawing.Color.White;
            panel25.BackColor2 = System.Drawing.Color.White;
            panel25.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel25.Controls.Add(textBoxQ6Score);
            panel25.Location = new System.Drawing.Point(652, 383);
            panel25.Name = "panel25";
            panel25.Size = new System.Drawing.Size(71, 45);
            panel25.TabIndex = 13;
            // 
            // textBoxQ6Score
            // 
            textBoxQ6Score.Enabled = false;
            textBoxQ6Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ6Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ6Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ6Score.Name = "textBoxQ6Score";
            textBoxQ6Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ6Score.TabIndex = 0;
            textBoxQ6Score.TabStop = false;
            // 
            // panel22
            // 
            panel22.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel22.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel22.BackColor2 = System.Drawing.Color.White;
            panel22.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel22.Controls.Add(textBoxQ5Score);
            panel22.Location = new System.Drawing.Point(652, 337);
            panel22.Name = "panel22";
            panel22.Size = new System.Drawing.Size(71, 46);
            panel22.TabIndex = 16;
            // 
            // textBoxQ5Score
            // 
            textBoxQ5Score.Enabled = false;
            textBoxQ5Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ5Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ5Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ5Score.Name = "textBoxQ5Score";
            textBoxQ5Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ5Score.TabIndex = 0;
            textBoxQ5Score.TabStop = false;
            // 
            // panel26
            // 
            panel26.BackColor = System.Drawing.Color.White;
            panel26.BackColor2 = System.Drawing.Color.White;
            panel26.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel26.Controls.Add(labelBrilato6);
            panel26.Location = new System.Drawing.Point(0, 383);
            panel26.Name = "panel26";
            panel26.Size = new System.Drawing.Size(266, 45);
            panel26.TabIndex = 12;
            // 
            // labelBrilato6
            // 
            labelBrilato6.BackColor = System.Drawing.Color.Transparent;
            labelBrilato6.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato6.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato6.Location = new System.Drawing.Point(8, 8);
            labelBrilato6.Name = "labelBrilato6";
            labelBrilato6.Size = new System.Drawing.Size(243, 31);
            labelBrilato6.TabIndex = 0;
            labelBrilato6.Text = "6. Besvær med at træffe almindelige beslutninger i hverdagen";
            // 
            // panel15
            // 
            panel15.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel15.BackColor = System.Drawing.Color.White;
            panel15.BackColor2 = System.Drawing.Color.White;
            panel15.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel15.Controls.Add(checkBoxQ4_1);
            panel15.Controls.Add(checkBoxQ4_2);
            panel15.Controls.Add(checkBoxQ4_3);
            panel15.Controls.Add(checkBoxQ4_4);
            panel15.Location = new System.Drawing.Point(266, 291);
            panel15.Name = "panel15";
            panel15.Size = new System.Drawing.Size(386, 46);
            panel15.TabIndex = 22;
            // 
            // checkBoxQ4_1
            // 
            checkBoxQ4_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ4_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ4_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ4_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ4_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ4_1.Location = new System.Drawing.Point(6, 6);
            checkBoxQ4_1.Name = "checkBoxQ4_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ4_1, true);
            checkBoxQ4_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ4_1.TabIndex = 4;
            checkBoxQ4_1.Text = "Slet ikke";
            checkBoxQ4_1.UseVisualStyleBackColor = false;
            checkBoxQ4_1.Value = choices.undetermined;
            checkBoxQ4_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ4_2
            // 
            checkBoxQ4_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ4_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ4_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ4_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ4_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ4_2.Location = new System.Drawing.Point(146, 6);
            checkBoxQ4_2.Name = "checkBoxQ4_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ4_2, true);
            checkBoxQ4_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ4_2.TabIndex = 5;
            checkBoxQ4_2.Text = "Til en vis grad";
            checkBoxQ4_2.UseVisualStyleBackColor = false;
            checkBoxQ4_2.Value = choices.undetermined;
            checkBoxQ4_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ4_3
            // 
            checkBoxQ4_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ4_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ4_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ4_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ4_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ4_3.Location = new System.Drawing.Point(6, 28);
            checkBoxQ4_3.Name = "checkBoxQ4_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ4_3, true);
            checkBoxQ4_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ4_3.TabIndex = 6;
            checkBoxQ4_3.Text = "Passer meget godt";
            checkBoxQ4_3.UseVisualStyleBackColor = false;
            checkBoxQ4_3.Value = choices.undetermined;
            checkBoxQ4_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ4_4
            // 
            checkBoxQ4_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ4_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ4_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ4_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ4_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ4_4.Location = new System.Drawing.Point(146, 28);
            checkBoxQ4_4.Name = "checkBoxQ4_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ4_4, true);
            checkBoxQ4_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ4_4.TabIndex = 7;
            checkBoxQ4_4.Text = "I høj grad";
            checkBoxQ4_4.UseVisualStyleBackColor = false;
            checkBoxQ4_4.Value = choices.undetermined;
            checkBoxQ4_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel23
            // 
            panel23.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel23.BackColor2 = System.Drawing.Color.White;
            panel23.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel23.Controls.Add(labelBrilato5);
            panel23.Location = new System.Drawing.Point(0, 337);
            panel23.Name = "panel23";
            panel23.Size = new System.Drawing.Size(266, 46);
            panel23.TabIndex = 15;
            // 
            // labelBrilato5
            // 
            labelBrilato5.BackColor = System.Drawing.Color.Transparent;
            labelBrilato5.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato5.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato5.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato5.Location = new System.Drawing.Point(8, 8);
            labelBrilato5.Name = "labelBrilato5";
            labelBrilato5.Size = new System.Drawing.Size(241, 27);
            labelBrilato5.TabIndex = 0;
            labelBrilato5.Text = "5. Mere irritabel, rastløs og frustreret";
            // 
            // panel16
            // 
            panel16.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel16.BackColor = System.Drawing.Color.White;
            panel16.BackColor2 = System.Drawing.Color.White;
            panel16.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel16.Controls.Add(textBoxQ4Score);
            panel16.Location = new System.Drawing.Point(652, 291);
            panel16.Name = "panel16";
            panel16.Size = new System.Drawing.Size(71, 46);
            panel16.TabIndex = 13;
            // 
            // textBoxQ4Score
            // 
            textBoxQ4Score.Enabled = false;
            textBoxQ4Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ4Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ4Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ4Score.Name = "textBoxQ4Score";
            textBoxQ4Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ4Score.TabIndex = 0;
            textBoxQ4Score.TabStop = false;
            // 
            // panel12
            // 
            panel12.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel12.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel12.BackColor2 = System.Drawing.Color.White;
            panel12.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel12.Controls.Add(checkBoxQ3_1);
            panel12.Controls.Add(checkBoxQ3_2);
            panel12.Controls.Add(checkBoxQ3_3);
            panel12.Controls.Add(checkBoxQ3_4);
            panel12.Location = new System.Drawing.Point(266, 235);
            panel12.Name = "panel12";
            panel12.Size = new System.Drawing.Size(386, 56);
            panel12.TabIndex = 21;
            // 
            // checkBoxQ3_1
            // 
            checkBoxQ3_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ3_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ3_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ3_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ3_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ3_1.Location = new System.Drawing.Point(6, 7);
            checkBoxQ3_1.Name = "checkBoxQ3_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ3_1, true);
            checkBoxQ3_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ3_1.TabIndex = 0;
            checkBoxQ3_1.Text = "Slet ikke";
            checkBoxQ3_1.UseVisualStyleBackColor = false;
            checkBoxQ3_1.Value = choices.undetermined;
            checkBoxQ3_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_2
            // 
            checkBoxQ3_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ3_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ3_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ3_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ3_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ3_2.Location = new System.Drawing.Point(146, 7);
            checkBoxQ3_2.Name = "checkBoxQ3_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ3_2, true);
            checkBoxQ3_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ3_2.TabIndex = 1;
            checkBoxQ3_2.Text = "Til en vis grad";
            checkBoxQ3_2.UseVisualStyleBackColor = false;
            checkBoxQ3_2.Value = choices.undetermined;
            checkBoxQ3_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_3
            // 
            checkBoxQ3_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ3_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ3_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ3_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ3_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ3_3.Location = new System.Drawing.Point(6, 29);
            checkBoxQ3_3.Name = "checkBoxQ3_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ3_3, true);
            checkBoxQ3_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ3_3.TabIndex = 2;
            checkBoxQ3_3.Text = "Passer meget godt";
            checkBoxQ3_3.UseVisualStyleBackColor = false;
            checkBoxQ3_3.Value = choices.undetermined;
            checkBoxQ3_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ3_4
            // 
            checkBoxQ3_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ3_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ3_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ3_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ3_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ3_4.Location = new System.Drawing.Point(146, 29);
            checkBoxQ3_4.Name = "checkBoxQ3_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ3_4, true);
            checkBoxQ3_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ3_4.TabIndex = 3;
            checkBoxQ3_4.Text = "I høj grad";
            checkBoxQ3_4.UseVisualStyleBackColor = false;
            checkBoxQ3_4.Value = choices.undetermined;
            checkBoxQ3_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel17
            // 
            panel17.BackColor = System.Drawing.Color.White;
            panel17.BackColor2 = System.Drawing.Color.White;
            panel17.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel17.Controls.Add(labelBrilato4);
            panel17.Location = new System.Drawing.Point(0, 291);
            panel17.Name = "panel17";
            panel17.Size = new System.Drawing.Size(266, 46);
            panel17.TabIndex = 12;
            // 
            // labelBrilato4
            // 
            labelBrilato4.BackColor = System.Drawing.Color.Transparent;
            labelBrilato4.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato4.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato4.Location = new System.Drawing.Point(8, 8);
            labelBrilato4.Name = "labelBrilato4";
            labelBrilato4.Size = new System.Drawing.Size(239, 27);
            labelBrilato4.TabIndex = 0;
            labelBrilato4.Text = "4. Konstant, uforklarlig træthed";
            // 
            // panel13
            // 
            panel13.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel13.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel13.BackColor2 = System.Drawing.Color.White;
            panel13.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel13.Controls.Add(textBoxQ3Score);
            panel13.Location = new System.Drawing.Point(652, 235);
            panel13.Name = "panel13";
            panel13.Size = new System.Drawing.Size(71, 56);
            panel13.TabIndex = 16;
            // 
            // textBoxQ3Score
            // 
            textBoxQ3Score.Enabled = false;
            textBoxQ3Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ3Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ3Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ3Score.Name = "textBoxQ3Score";
            textBoxQ3Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ3Score.TabIndex = 0;
            textBoxQ3Score.TabStop = false;
            // 
            // panel9
            // 
            panel9.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel9.BackColor = System.Drawing.Color.White;
            panel9.BackColor2 = System.Drawing.Color.White;
            panel9.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel9.Controls.Add(checkBoxQ2_1);
            panel9.Controls.Add(checkBoxQ2_2);
            panel9.Controls.Add(checkBoxQ2_3);
            panel9.Controls.Add(checkBoxQ2_4);
            panel9.Location = new System.Drawing.Point(266, 169);
            panel9.Name = "panel9";
            panel9.Size = new System.Drawing.Size(386, 67);
            panel9.TabIndex = 20;
            // 
            // checkBoxQ2_1
            // 
            checkBoxQ2_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ2_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ2_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ2_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ2_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ2_1.Location = new System.Drawing.Point(6, 6);
            checkBoxQ2_1.Name = "checkBoxQ2_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ2_1, true);
            checkBoxQ2_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ2_1.TabIndex = 0;
            checkBoxQ2_1.Text = "Slet ikke";
            checkBoxQ2_1.UseVisualStyleBackColor = false;
            checkBoxQ2_1.Value = choices.undetermined;
            checkBoxQ2_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_2
            // 
            checkBoxQ2_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ2_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ2_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ2_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ2_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ2_2.Location = new System.Drawing.Point(146, 6);
            checkBoxQ2_2.Name = "checkBoxQ2_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ2_2, true);
            checkBoxQ2_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ2_2.TabIndex = 1;
            checkBoxQ2_2.Text = "Til en vis grad";
            checkBoxQ2_2.UseVisualStyleBackColor = false;
            checkBoxQ2_2.Value = choices.undetermined;
            checkBoxQ2_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_3
            // 
            checkBoxQ2_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ2_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ2_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ2_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ2_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ2_3.Location = new System.Drawing.Point(6, 28);
            checkBoxQ2_3.Name = "checkBoxQ2_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ2_3, true);
            checkBoxQ2_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ2_3.TabIndex = 2;
            checkBoxQ2_3.Text = "Passer meget godt";
            checkBoxQ2_3.UseVisualStyleBackColor = false;
            checkBoxQ2_3.Value = choices.undetermined;
            checkBoxQ2_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ2_4
            // 
            checkBoxQ2_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ2_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ2_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ2_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ2_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ2_4.Location = new System.Drawing.Point(146, 28);
            checkBoxQ2_4.Name = "checkBoxQ2_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ2_4, true);
            checkBoxQ2_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ2_4.TabIndex = 3;
            checkBoxQ2_4.Text = "I høj grad";
            checkBoxQ2_4.UseVisualStyleBackColor = false;
            checkBoxQ2_4.Value = choices.undetermined;
            checkBoxQ2_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel14
            // 
            panel14.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel14.BackColor2 = System.Drawing.Color.White;
            panel14.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel14.Controls.Add(labelBrilato3);
            panel14.Location = new System.Drawing.Point(0, 235);
            panel14.Name = "panel14";
            panel14.Size = new System.Drawing.Size(266, 56);
            panel14.TabIndex = 15;
            // 
            // labelBrilato3
            // 
            labelBrilato3.BackColor = System.Drawing.Color.Transparent;
            labelBrilato3.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato3.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato3.Location = new System.Drawing.Point(8, 8);
            labelBrilato3.Name = "labelBrilato3";
            labelBrilato3.Size = new System.Drawing.Size(239, 40);
            labelBrilato3.TabIndex = 0;
            labelBrilato3.Text = "3. Følelse af udbrændthed og tomhed";
            // 
            // panel10
            // 
            panel10.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel10.BackColor = System.Drawing.Color.White;
            panel10.BackColor2 = System.Drawing.Color.White;
            panel10.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel10.Controls.Add(textBoxQ2Score);
            panel10.Location = new System.Drawing.Point(652, 169);
            panel10.Name = "panel10";
            panel10.Size = new System.Drawing.Size(71, 67);
            panel10.TabIndex = 13;
            // 
            // textBoxQ2Score
            // 
            textBoxQ2Score.Enabled = false;
            textBoxQ2Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ2Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ2Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ2Score.Name = "textBoxQ2Score";
            textBoxQ2Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ2Score.TabIndex = 0;
            textBoxQ2Score.TabStop = false;
            // 
            // panel11
            // 
            panel11.BackColor = System.Drawing.Color.White;
            panel11.BackColor2 = System.Drawing.Color.White;
            panel11.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel11.Controls.Add(labelBrilato2);
            panel11.Location = new System.Drawing.Point(0, 169);
            panel11.Name = "panel11";
            panel11.Size = new System.Drawing.Size(266, 67);
            panel11.TabIndex = 12;
            // 
            // labelBrilato2
            // 
            labelBrilato2.BackColor = System.Drawing.Color.Transparent;
            labelBrilato2.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato2.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato2.Location = new System.Drawing.Point(8, 8);
            labelBrilato2.Name = "labelBrilato2";
            labelBrilato2.Size = new System.Drawing.Size(239, 50);
            labelBrilato2.TabIndex = 0;
            labelBrilato2.Text = "2. Mere aggressiv, udadreagerende, besvær med selvkontrol";
            // 
            // panel37
            // 
            panel37.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel37.BackColor = System.Drawing.Color.White;
            panel37.BackColor2 = System.Drawing.Color.White;
            panel37.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel37.Controls.Add(textBoxBrilatoSummarizeScore);
            panel37.Controls.Add(labelBrilatoSummarizeScore);
            panel37.Location = new System.Drawing.Point(652, 870);
            panel37.Name = "panel37";
            panel37.Size = new System.Drawing.Size(71, 66);
            panel37.TabIndex = 37;
            // 
            // textBoxBrilatoSummarizeScore
            // 
            textBoxBrilatoSummarizeScore.Enabled = false;
            textBoxBrilatoSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxBrilatoSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxBrilatoSummarizeScore.Location = new System.Drawing.Point(16, 24);
            textBoxBrilatoSummarizeScore.Name = "textBoxBrilatoSummarizeScore";
            textBoxBrilatoSummarizeScore.Size = new System.Drawing.Size(40, 22);
            textBoxBrilatoSummarizeScore.TabIndex = 1;
            textBoxBrilatoSummarizeScore.TabStop = false;
            // 
            // labelBrilatoSummarizeScore
            // 
            labelBrilatoSummarizeScore.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoSummarizeScore.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoSummarizeScore.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoSummarizeScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoSummarizeScore.Location = new System.Drawing.Point(15, 8);
            labelBrilatoSummarizeScore.Name = "labelBrilatoSummarizeScore";
            labelBrilatoSummarizeScore.Size = new System.Drawing.Size(48, 16);
            labelBrilatoSummarizeScore.TabIndex = 0;
            labelBrilatoSummarizeScore.Text = "Samlet score";
            // 
            // panel38
            // 
            panel38.BackColor = System.Drawing.Color.White;
            panel38.BackColor2 = System.Drawing.Color.White;
            panel38.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel38.Controls.Add(labelBrilato14Summarize);
            panel38.Location = new System.Drawing.Point(0, 870);
            panel38.Name = "panel38";
            panel38.Size = new System.Drawing.Size(266, 66);
            panel38.TabIndex = 35;
            // 
            // labelBrilato14Summarize
            // 
            labelBrilato14Summarize.BackColor = System.Drawing.Color.Transparent;
            labelBrilato14Summarize.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato14Summarize.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato14Summarize.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato14Summarize.Location = new System.Drawing.Point(8, 16);
            labelBrilato14Summarize.Name = "labelBrilato14Summarize";
            labelBrilato14Summarize.Size = new System.Drawing.Size(239, 16);
            labelBrilato14Summarize.TabIndex = 0;
            labelBrilato14Summarize.Text = "Sammenfatning";
            // 
            // panel39
            // 
            panel39.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel39.BackColor = System.Drawing.Color.White;
            panel39.BackColor2 = System.Drawing.Color.White;
            panel39.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel39.Controls.Add(textBoxBrilatoSummarizeReasons);
            panel39.Controls.Add(checkBoxBrilatoSummarizeReasons);
            panel39.Controls.Add(checkBoxBrilatoSummarizeReference);
            panel39.Controls.Add(checkBoxBrilatoSummarizeNoFillIn);
            panel39.Location = new System.Drawing.Point(266, 870);
            panel39.Name = "panel39";
            panel39.Size = new System.Drawing.Size(386, 66);
            panel39.TabIndex = 32;
            // 
            // textBoxBrilatoSummarizeReasons
            // 
            textBoxBrilatoSummarizeReasons.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            textBoxBrilatoSummarizeReasons.Enabled = false;
            textBoxBrilatoSummarizeReasons.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxBrilatoSummarizeReasons.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxBrilatoSummarizeReasons.Location = new System.Drawing.Point(231, 30);
            textBoxBrilatoSummarizeReasons.Name = "textBoxBrilatoSummarizeReasons";
            textBoxBrilatoSummarizeReasons.Size = new System.Drawing.Size(149, 22);
            textBoxBrilatoSummarizeReasons.TabIndex = 3;
            // 
            // checkBoxBrilatoSummarizeReasons
            // 
            checkBoxBrilatoSummarizeReasons.BackColor = System.Drawing.Color.Transparent;
            checkBoxBrilatoSummarizeReasons.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxBrilatoSummarizeReasons.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxBrilatoSummarizeReasons.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxBrilatoSummarizeReasons.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxBrilatoSummarizeReasons.Location = new System.Drawing.Point(6, 23);
            checkBoxBrilatoSummarizeReasons.Name = "checkBoxBrilatoSummarizeReasons";
            guiWatcher1.SetNotifyOnChange(checkBoxBrilatoSummarizeReasons, true);
            checkBoxBrilatoSummarizeReasons.Size = new System.Drawing.Size(219, 33);
            checkBoxBrilatoSummarizeReasons.TabIndex = 0;
            checkBoxBrilatoSummarizeReasons.Text = "Det kan ikke lade sig gøre at udfylde spørgeskema, på grund af ";
            checkBoxBrilatoSummarizeReasons.UseVisualStyleBackColor = false;
            checkBoxBrilatoSummarizeReasons.Value = choices.undetermined;
            checkBoxBrilatoSummarizeReasons.CheckedChanged += new System.EventHandler(checkBoxBrilatoSummarizeReasons_CheckedChanged);
            // 
            // checkBoxBrilatoSummarizeReference
            // 
            checkBoxBrilatoSummarizeReference.BackColor = System.Drawing.Color.Transparent;
            checkBoxBrilatoSummarizeReference.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxBrilatoSummarizeReference.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxBrilatoSummarizeReference.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxBrilatoSummarizeReference.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxBrilatoSummarizeReference.Location = new System.Drawing.Point(288, 7);
            checkBoxBrilatoSummarizeReference.Name = "checkBoxBrilatoSummarizeReference";
            guiWatcher1.SetNotifyOnChange(checkBoxBrilatoSummarizeReference, true);
            checkBoxBrilatoSummarizeReference.Size = new System.Drawing.Size(62, 16);
            checkBoxBrilatoSummarizeReference.TabIndex = 2;
            checkBoxBrilatoSummarizeReference.Text = "Henvist";
            checkBoxBrilatoSummarizeReference.UseVisualStyleBackColor = false;
            checkBoxBrilatoSummarizeReference.Value = choices.undetermined;
            // 
            // checkBoxBrilatoSummarizeNoFillIn
            // 
            checkBoxBrilatoSummarizeNoFillIn.BackColor = System.Drawing.Color.Transparent;
            checkBoxBrilatoSummarizeNoFillIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxBrilatoSummarizeNoFillIn.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxBrilatoSummarizeNoFillIn.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxBrilatoSummarizeNoFillIn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxBrilatoSummarizeNoFillIn.Location = new System.Drawing.Point(6, 7);
            checkBoxBrilatoSummarizeNoFillIn.Name = "checkBoxBrilatoSummarizeNoFillIn";
            guiWatcher1.SetNotifyOnChange(checkBoxBrilatoSummarizeNoFillIn, true);
            checkBoxBrilatoSummarizeNoFillIn.Size = new System.Drawing.Size(288, 16);
            checkBoxBrilatoSummarizeNoFillIn.TabIndex = 1;
            checkBoxBrilatoSummarizeNoFillIn.Text = "Mor/far/partner ønsker ikke at udfylde spørgeskema";
            checkBoxBrilatoSummarizeNoFillIn.UseVisualStyleBackColor = false;
            checkBoxBrilatoSummarizeNoFillIn.Value = choices.undetermined;
            checkBoxBrilatoSummarizeNoFillIn.CheckedChanged += new System.EventHandler(checkBoxBrilatoSummarizeNoFillIn_CheckedChanged);
            // 
            // panel33
            // 
            panel33.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel33.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel33.BackColor2 = System.Drawing.Color.White;
            panel33.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel33.Controls.Add(textBoxQ1Score);
            panel33.Location = new System.Drawing.Point(652, 113);
            panel33.Name = "panel33";
            panel33.Size = new System.Drawing.Size(71, 56);
            panel33.TabIndex = 7;
            // 
            // textBoxQ1Score
            // 
            textBoxQ1Score.Enabled = false;
            textBoxQ1Score.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxQ1Score.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            textBoxQ1Score.Location = new System.Drawing.Point(16, 16);
            textBoxQ1Score.Name = "textBoxQ1Score";
            textBoxQ1Score.Size = new System.Drawing.Size(40, 22);
            textBoxQ1Score.TabIndex = 0;
            textBoxQ1Score.TabStop = false;
            // 
            // panel21
            // 
            panel21.BackColor = System.Drawing.Color.White;
            panel21.BackColor2 = System.Drawing.Color.White;
            panel21.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel21.Location = new System.Drawing.Point(0, 52);
            panel21.Name = "panel21";
            panel21.Size = new System.Drawing.Size(266, 61);
            panel21.TabIndex = 2;
            // 
            // panel19
            // 
            panel19.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            panel19.BackColor = System.Drawing.Color.White;
            panel19.BackColor2 = System.Drawing.Color.White;
            panel19.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel19.Controls.Add(labelBrilatoScore);
            panel19.Location = new System.Drawing.Point(652, 52);
            panel19.Name = "panel19";
            panel19.Size = new System.Drawing.Size(71, 61);
            panel19.TabIndex = 4;
            // 
            // labelBrilatoScore
            // 
            labelBrilatoScore.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoScore.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoScore.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoScore.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoScore.Location = new System.Drawing.Point(16, 32);
            labelBrilatoScore.Name = "labelBrilatoScore";
            labelBrilatoScore.Size = new System.Drawing.Size(40, 16);
            labelBrilatoScore.TabIndex = 0;
            labelBrilatoScore.Text = "Score";
            // 
            // panel18
            // 
            panel18.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel18.BackColor = System.Drawing.Color.White;
            panel18.BackColor2 = System.Drawing.Color.White;
            panel18.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel18.Controls.Add(labelBrilatoLastWeek);
            panel18.Location = new System.Drawing.Point(266, 52);
            panel18.Name = "panel18";
            panel18.Size = new System.Drawing.Size(386, 61);
            panel18.TabIndex = 18;
            // 
            // labelBrilatoLastWeek
            // 
            labelBrilatoLastWeek.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            labelBrilatoLastWeek.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoLastWeek.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoLastWeek.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoLastWeek.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoLastWeek.Location = new System.Drawing.Point(6, 8);
            labelBrilatoLastWeek.Name = "labelBrilatoLastWeek";
            labelBrilatoLastWeek.Size = new System.Drawing.Size(374, 50);
            labelBrilatoLastWeek.TabIndex = 0;
            labelBrilatoLastWeek.Text = "Har du selv eller andre i løbet af den sidste måned bemærket at du opfører dig anderledes end du plejer og i givet fald på hvilken måde? (Sæt kryds)";
            // 
            // panel2
            // 
            panel2.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel2.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel2.BackColor2 = System.Drawing.Color.White;
            panel2.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel2.Controls.Add(textBoxBrilatoMumAge);
            panel2.Controls.Add(labelBrilatoMumAge);
            panel2.Controls.Add(textBoxBrilatoChildAge);
            panel2.Controls.Add(labelBrilatoChildAge);
            panel2.Controls.Add(checkBoxBrilatoSecondBorn);
            panel2.Controls.Add(checkBoxBrilatoFirstBorn);
            panel2.Controls.Add(labelMumAgeUnit);
            panel2.Controls.Add(labelChildAgeUnit);
            panel2.Location = new System.Drawing.Point(266, 0);
            panel2.Name = "panel2";
            panel2.Size = new System.Drawing.Size(457, 52);
            panel2.TabIndex = 17;
            // 
            // textBoxBrilatoMumAge
            // 
            textBoxBrilatoMumAge.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxBrilatoMumAge.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            guiValidator1.SetHandleTextChanged(textBoxBrilatoMumAge, true);
            guiValidator1.SetIsBlankAllowed(textBoxBrilatoMumAge, false);
            guiValidator1.SetIsNumber(textBoxBrilatoMumAge, true);
            textBoxBrilatoMumAge.Location = new System.Drawing.Point(128, 28);
            textBoxBrilatoMumAge.Name = "textBoxBrilatoMumAge";
            guiWatcher1.SetNotifyOnChange(textBoxBrilatoMumAge, true);
            textBoxBrilatoMumAge.Size = new System.Drawing.Size(24, 22);
            textBoxBrilatoMumAge.TabIndex = 7;
            // 
            // labelBrilatoMumAge
            // 
            labelBrilatoMumAge.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoMumAge.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoMumAge.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoMumAge.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoMumAge.Location = new System.Drawing.Point(7, 31);
            labelBrilatoMumAge.Name = "labelBrilatoMumAge";
            labelBrilatoMumAge.Size = new System.Drawing.Size(115, 16);
            labelBrilatoMumAge.TabIndex = 2;
            labelBrilatoMumAge.Text = "Mor/far/partner, alder";
            // 
            // textBoxBrilatoChildAge
            // 
            textBoxBrilatoChildAge.Font = new System.Drawing.Font("Verdana", 7F);
            textBoxBrilatoChildAge.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            guiValidator1.SetHandleTextChanged(textBoxBrilatoChildAge, true);
            guiValidator1.SetIsBlankAllowed(textBoxBrilatoChildAge, false);
            guiValidator1.SetIsNumber(textBoxBrilatoChildAge, true);
            textBoxBrilatoChildAge.Location = new System.Drawing.Point(245, 27);
            textBoxBrilatoChildAge.Name = "textBoxBrilatoChildAge";
            guiWatcher1.SetNotifyOnChange(textBoxBrilatoChildAge, true);
            textBoxBrilatoChildAge.Size = new System.Drawing.Size(24, 22);
            textBoxBrilatoChildAge.TabIndex = 8;
            // 
            // labelBrilatoChildAge
            // 
            labelBrilatoChildAge.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoChildAge.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoChildAge.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoChildAge.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoChildAge.Location = new System.Drawing.Point(174, 31);
            labelBrilatoChildAge.Name = "labelBrilatoChildAge";
            labelBrilatoChildAge.Size = new System.Drawing.Size(76, 16);
            labelBrilatoChildAge.TabIndex = 5;
            labelBrilatoChildAge.Text = "Barn, alder";
            // 
            // checkBoxBrilatoSecondBorn
            // 
            checkBoxBrilatoSecondBorn.BackColor = System.Drawing.Color.Transparent;
            checkBoxBrilatoSecondBorn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxBrilatoSecondBorn.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            checkBoxBrilatoSecondBorn.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxBrilatoSecondBorn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxBrilatoSecondBorn.Location = new System.Drawing.Point(93, 8);
            checkBoxBrilatoSecondBorn.Name = "checkBoxBrilatoSecondBorn";
            guiWatcher1.SetNotifyOnChange(checkBoxBrilatoSecondBorn, true);
            checkBoxBrilatoSecondBorn.Size = new System.Drawing.Size(145, 16);
            checkBoxBrilatoSecondBorn.TabIndex = 6;
            checkBoxBrilatoSecondBorn.Text = "Flere børn";
            checkBoxBrilatoSecondBorn.UseVisualStyleBackColor = false;
            checkBoxBrilatoSecondBorn.Value = choices.undetermined;
            checkBoxBrilatoSecondBorn.CheckedChanged += new System.EventHandler(checkBoxBrilatoSecondBorn_CheckedChanged);
            // 
            // checkBoxBrilatoFirstBorn
            // 
            checkBoxBrilatoFirstBorn.BackColor = System.Drawing.Color.Transparent;
            checkBoxBrilatoFirstBorn.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxBrilatoFirstBorn.Font = new System.Drawing.Font("Verdana", 6.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            checkBoxBrilatoFirstBorn.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxBrilatoFirstBorn.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxBrilatoFirstBorn.Location = new System.Drawing.Point(9, 7);
            checkBoxBrilatoFirstBorn.Name = "checkBoxBrilatoFirstBorn";
            guiWatcher1.SetNotifyOnChange(checkBoxBrilatoFirstBorn, true);
            checkBoxBrilatoFirstBorn.Size = new System.Drawing.Size(83, 16);
            checkBoxBrilatoFirstBorn.TabIndex = 5;
            checkBoxBrilatoFirstBorn.Text = "Første barn";
            checkBoxBrilatoFirstBorn.UseVisualStyleBackColor = false;
            checkBoxBrilatoFirstBorn.Value = choices.undetermined;
            checkBoxBrilatoFirstBorn.CheckedChanged += new System.EventHandler(checkBoxBrilatoFirstBorn_CheckedChanged);
            // 
            // labelMumAgeUnit
            // 
            labelMumAgeUnit.BackColor = System.Drawing.Color.Transparent;
            labelMumAgeUnit.Font = new System.Drawing.Font("Verdana", 7F);
            labelMumAgeUnit.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelMumAgeUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelMumAgeUnit.Location = new System.Drawing.Point(154, 31);
            labelMumAgeUnit.Name = "labelMumAgeUnit";
            labelMumAgeUnit.Size = new System.Drawing.Size(16, 16);
            labelMumAgeUnit.TabIndex = 4;
            labelMumAgeUnit.Text = "år";
            // 
            // labelChildAgeUnit
            // 
            labelChildAgeUnit.BackColor = System.Drawing.Color.Transparent;
            labelChildAgeUnit.Font = new System.Drawing.Font("Verdana", 7F);
            labelChildAgeUnit.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelChildAgeUnit.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelChildAgeUnit.Location = new System.Drawing.Point(270, 32);
            labelChildAgeUnit.Name = "labelChildAgeUnit";
            labelChildAgeUnit.Size = new System.Drawing.Size(31, 16);
            labelChildAgeUnit.TabIndex = 7;
            labelChildAgeUnit.Text = "Uger";
            // 
            // panel3
            // 
            panel3.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel3.BackColor2 = System.Drawing.Color.White;
            panel3.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel3.Controls.Add(labelBrilatoGenerel);
            panel3.Location = new System.Drawing.Point(0, 0);
            panel3.Name = "panel3";
            panel3.Size = new System.Drawing.Size(266, 52);
            panel3.TabIndex = 0;
            // 
            // labelBrilatoGenerel
            // 
            labelBrilatoGenerel.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoGenerel.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoGenerel.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoGenerel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoGenerel.Location = new System.Drawing.Point(8, 16);
            labelBrilatoGenerel.Name = "labelBrilatoGenerel";
            labelBrilatoGenerel.Size = new System.Drawing.Size(243, 16);
            labelBrilatoGenerel.TabIndex = 0;
            labelBrilatoGenerel.Text = "Generelle oplysninger";
            // 
            // panel27
            // 
            panel27.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            panel27.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel27.BackColor2 = System.Drawing.Color.White;
            panel27.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel27.Controls.Add(checkBoxQ1_1);
            panel27.Controls.Add(checkBoxQ1_2);
            panel27.Controls.Add(checkBoxQ1_3);
            panel27.Controls.Add(checkBoxQ1_4);
            panel27.Location = new System.Drawing.Point(266, 113);
            panel27.Name = "panel27";
            panel27.Size = new System.Drawing.Size(386, 56);
            panel27.TabIndex = 19;
            // 
            // checkBoxQ1_1
            // 
            checkBoxQ1_1.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ1_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ1_1.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ1_1.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ1_1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ1_1.Location = new System.Drawing.Point(8, 8);
            checkBoxQ1_1.Name = "checkBoxQ1_1";
            guiWatcher1.SetNotifyOnChange(checkBoxQ1_1, true);
            checkBoxQ1_1.Size = new System.Drawing.Size(72, 16);
            checkBoxQ1_1.TabIndex = 10;
            checkBoxQ1_1.Text = "Slet ikke";
            checkBoxQ1_1.UseVisualStyleBackColor = false;
            checkBoxQ1_1.Value = choices.undetermined;
            checkBoxQ1_1.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_2
            // 
            checkBoxQ1_2.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ1_2.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ1_2.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ1_2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ1_2.Location = new System.Drawing.Point(148, 8);
            checkBoxQ1_2.Name = "checkBoxQ1_2";
            guiWatcher1.SetNotifyOnChange(checkBoxQ1_2, true);
            checkBoxQ1_2.Size = new System.Drawing.Size(103, 16);
            checkBoxQ1_2.TabIndex = 11;
            checkBoxQ1_2.Text = "Til en vis grad";
            checkBoxQ1_2.UseVisualStyleBackColor = false;
            checkBoxQ1_2.Value = choices.undetermined;
            checkBoxQ1_2.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_3
            // 
            checkBoxQ1_3.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ1_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ1_3.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ1_3.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ1_3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ1_3.Location = new System.Drawing.Point(8, 30);
            checkBoxQ1_3.Name = "checkBoxQ1_3";
            guiWatcher1.SetNotifyOnChange(checkBoxQ1_3, true);
            checkBoxQ1_3.Size = new System.Drawing.Size(134, 16);
            checkBoxQ1_3.TabIndex = 12;
            checkBoxQ1_3.Text = "Passer meget godt";
            checkBoxQ1_3.UseVisualStyleBackColor = false;
            checkBoxQ1_3.Value = choices.undetermined;
            checkBoxQ1_3.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // checkBoxQ1_4
            // 
            checkBoxQ1_4.BackColor = System.Drawing.Color.Transparent;
            checkBoxQ1_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxQ1_4.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxQ1_4.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxQ1_4.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxQ1_4.Location = new System.Drawing.Point(148, 30);
            checkBoxQ1_4.Name = "checkBoxQ1_4";
            guiWatcher1.SetNotifyOnChange(checkBoxQ1_4, true);
            checkBoxQ1_4.Size = new System.Drawing.Size(88, 16);
            checkBoxQ1_4.TabIndex = 13;
            checkBoxQ1_4.Text = "I høj grad";
            checkBoxQ1_4.UseVisualStyleBackColor = false;
            checkBoxQ1_4.Value = choices.undetermined;
            checkBoxQ1_4.CheckedChanged += new System.EventHandler(checkBoxQuestion_CheckedChanged);
            // 
            // panel32
            // 
            panel32.BackColor = System.Drawing.Color.FromArgb(245, 251, 242);
            panel32.BackColor2 = System.Drawing.Color.White;
            panel32.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panel32.Controls.Add(labelBrilato1Laugh);
            panel32.Location = new System.Drawing.Point(0, 113);
            panel32.Name = "panel32";
            panel32.Size = new System.Drawing.Size(266, 56);
            panel32.TabIndex = 5;
            // 
            // labelBrilato1Laugh
            // 
            labelBrilato1Laugh.BackColor = System.Drawing.Color.Transparent;
            labelBrilato1Laugh.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilato1Laugh.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilato1Laugh.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilato1Laugh.Location = new System.Drawing.Point(8, 8);
            labelBrilato1Laugh.Name = "labelBrilato1Laugh";
            labelBrilato1Laugh.Size = new System.Drawing.Size(239, 40);
            labelBrilato1Laugh.TabIndex = 0;
            labelBrilato1Laugh.Text = "1. Lavere stresstærskel / mere stresset end du plejer";
            // 
            // panelTopBrilatoSchema
            // 
            panelTopBrilatoSchema.BackColor = System.Drawing.Color.FromArgb(223, 242, 219);
            panelTopBrilatoSchema.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            panelTopBrilatoSchema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            panelTopBrilatoSchema.Controls.Add(labelChildNameValue);
            panelTopBrilatoSchema.Controls.Add(labelChildName);
            panelTopBrilatoSchema.Controls.Add(labelCprValue);
            panelTopBrilatoSchema.Controls.Add(labelCpr);
            panelTopBrilatoSchema.Controls.Add(checkBoxBrilato3rdTime);
            panelTopBrilatoSchema.Controls.Add(simpleDateTimePickerBrilatoVisitationondate);
            panelTopBrilatoSchema.Controls.Add(labelctrBrilatoVisitCreator);
            panelTopBrilatoSchema.Controls.Add(labelBrilatoCreateDate);
            panelTopBrilatoSchema.Controls.Add(labelBrilatoVisitCreatorValue);
            panelTopBrilatoSchema.Controls.Add(checkBoxBrilato2ndTime);
            panelTopBrilatoSchema.Controls.Add(checkBoxBrilato1stTime);
            panelTopBrilatoSchema.Controls.Add(labelBrilatoVisitationPresent);
            panelTopBrilatoSchema.Controls.Add(labelBrilatoVisitationdate);
            panelTopBrilatoSchema.Controls.Add(labelBrilatoVisitCreateDateValue);
            panelTopBrilatoSchema.Controls.Add(labelBrilatoMorsPhysicalBehaviour);
            panelTopBrilatoSchema.Dock = System.Windows.Forms.DockStyle.Top;
            panelTopBrilatoSchema.Location = new System.Drawing.Point(0, 0);
            panelTopBrilatoSchema.Name = "panelTopBrilatoSchema";
            panelTopBrilatoSchema.Size = new System.Drawing.Size(723, 48);
            panelTopBrilatoSchema.TabIndex = 0;
            // 
            // labelChildNameValue
            // 
            labelChildNameValue.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            labelChildNameValue.BackColor = System.Drawing.Color.Transparent;
            labelChildNameValue.Font = new System.Drawing.Font("Verdana", 7F);
            labelChildNameValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelChildNameValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelChildNameValue.Location = new System.Drawing.Point(591, 26);
            labelChildNameValue.Name = "labelChildNameValue";
            labelChildNameValue.Size = new System.Drawing.Size(129, 16);
            labelChildNameValue.TabIndex = 21;
            labelChildNameValue.Text = "1234567890";
            // 
            // labelChildName
            // 
            labelChildName.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            labelChildName.BackColor = System.Drawing.Color.Transparent;
            labelChildName.Font = new System.Drawing.Font("Verdana", 7F);
            labelChildName.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelChildName.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelChildName.Location = new System.Drawing.Point(555, 26);
            labelChildName.Name = "labelChildName";
            labelChildName.Size = new System.Drawing.Size(32, 16);
            labelChildName.TabIndex = 20;
            labelChildName.Text = "Navn";
            labelChildName.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelCprValue
            // 
            labelCprValue.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            labelCprValue.BackColor = System.Drawing.Color.Transparent;
            labelCprValue.Font = new System.Drawing.Font("Verdana", 7F);
            labelCprValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelCprValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelCprValue.Location = new System.Drawing.Point(591, 8);
            labelCprValue.Name = "labelCprValue";
            labelCprValue.Size = new System.Drawing.Size(129, 16);
            labelCprValue.TabIndex = 19;
            labelCprValue.Text = "XXXXXX-XXXX";
            // 
            // labelCpr
            // 
            labelCpr.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right;
            labelCpr.BackColor = System.Drawing.Color.Transparent;
            labelCpr.Font = new System.Drawing.Font("Verdana", 7F);
            labelCpr.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelCpr.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelCpr.Location = new System.Drawing.Point(532, 8);
            labelCpr.Name = "labelCpr";
            labelCpr.Size = new System.Drawing.Size(54, 16);
            labelCpr.TabIndex = 18;
            labelCpr.Text = "CPR-nr.";
            labelCpr.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // checkBoxBrilato3rdTime
            // 
            checkBoxBrilato3rdTime.BackColor = System.Drawing.Color.Transparent;
            checkBoxBrilato3rdTime.Enabled = false;
            checkBoxBrilato3rdTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxBrilato3rdTime.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxBrilato3rdTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxBrilato3rdTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxBrilato3rdTime.Location = new System.Drawing.Point(456, 24);
            checkBoxBrilato3rdTime.Name = "checkBoxBrilato3rdTime";
            guiWatcher1.SetNotifyOnChange(checkBoxBrilato3rdTime, true);
            checkBoxBrilato3rdTime.Size = new System.Drawing.Size(64, 16);
            checkBoxBrilato3rdTime.TabIndex = 4;
            checkBoxBrilato3rdTime.Text = "3. gang";
            checkBoxBrilato3rdTime.UseVisualStyleBackColor = false;
            checkBoxBrilato3rdTime.Value = choices.undetermined;
            // 
            // simpleDateTimePickerBrilatoVisitationondate
            // 
            simpleDateTimePickerBrilatoVisitationondate.BackColor = System.Drawing.Color.White;
            simpleDateTimePickerBrilatoVisitationondate.BorderColor = System.Drawing.Color.FromArgb(89, 216, 128);
            simpleDateTimePickerBrilatoVisitationondate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            simpleDateTimePickerBrilatoVisitationondate.DateTime = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            simpleDateTimePickerBrilatoVisitationondate.Font = new System.Drawing.Font("Verdana", 7F);
            simpleDateTimePickerBrilatoVisitationondate.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            simpleDateTimePickerBrilatoVisitationondate.FourDigitYear = false;
            simpleDateTimePickerBrilatoVisitationondate.Location = new System.Drawing.Point(88, 24);
            simpleDateTimePickerBrilatoVisitationondate.Name = "simpleDateTimePickerBrilatoVisitationondate";
            guiWatcher1.SetNotifyOnChange(simpleDateTimePickerBrilatoVisitationondate, true);
            simpleDateTimePickerBrilatoVisitationondate.Size = new System.Drawing.Size(62, 18);
            simpleDateTimePickerBrilatoVisitationondate.TabIndex = 1;
            simpleDateTimePickerBrilatoVisitationondate.Value = new System.DateTime(2001, 1, 1, 0, 0, 0, 0);
            // 
            // labelctrBrilatoVisitCreator
            // 
            labelctrBrilatoVisitCreator.BackColor = System.Drawing.Color.Transparent;
            labelctrBrilatoVisitCreator.Font = new System.Drawing.Font("Verdana", 7F);
            labelctrBrilatoVisitCreator.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelctrBrilatoVisitCreator.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelctrBrilatoVisitCreator.Location = new System.Drawing.Point(359, 8);
            labelctrBrilatoVisitCreator.Name = "labelctrBrilatoVisitCreator";
            labelctrBrilatoVisitCreator.Size = new System.Drawing.Size(28, 16);
            labelctrBrilatoVisitCreator.TabIndex = 3;
            labelctrBrilatoVisitCreator.Text = "Af";
            // 
            // labelBrilatoCreateDate
            // 
            labelBrilatoCreateDate.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoCreateDate.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoCreateDate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoCreateDate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoCreateDate.Location = new System.Drawing.Point(207, 8);
            labelBrilatoCreateDate.Name = "labelBrilatoCreateDate";
            labelBrilatoCreateDate.Size = new System.Drawing.Size(72, 16);
            labelBrilatoCreateDate.TabIndex = 1;
            labelBrilatoCreateDate.Text = "Opret dato";
            // 
            // labelBrilatoVisitCreatorValue
            // 
            labelBrilatoVisitCreatorValue.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoVisitCreatorValue.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoVisitCreatorValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoVisitCreatorValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoVisitCreatorValue.Location = new System.Drawing.Point(391, 8);
            labelBrilatoVisitCreatorValue.Name = "labelBrilatoVisitCreatorValue";
            labelBrilatoVisitCreatorValue.Size = new System.Drawing.Size(73, 16);
            labelBrilatoVisitCreatorValue.TabIndex = 4;
            labelBrilatoVisitCreatorValue.Text = "Login-navn";
            // 
            // checkBoxBrilato2ndTime
            // 
            checkBoxBrilato2ndTime.BackColor = System.Drawing.Color.Transparent;
            checkBoxBrilato2ndTime.Enabled = false;
            checkBoxBrilato2ndTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxBrilato2ndTime.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxBrilato2ndTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxBrilato2ndTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxBrilato2ndTime.Location = new System.Drawing.Point(391, 24);
            checkBoxBrilato2ndTime.Name = "checkBoxBrilato2ndTime";
            guiWatcher1.SetNotifyOnChange(checkBoxBrilato2ndTime, true);
            checkBoxBrilato2ndTime.Size = new System.Drawing.Size(64, 16);
            checkBoxBrilato2ndTime.TabIndex = 3;
            checkBoxBrilato2ndTime.Text = "2. gang";
            checkBoxBrilato2ndTime.UseVisualStyleBackColor = false;
            checkBoxBrilato2ndTime.Value = choices.undetermined;
            // 
            // checkBoxBrilato1stTime
            // 
            checkBoxBrilato1stTime.BackColor = System.Drawing.Color.Transparent;
            checkBoxBrilato1stTime.Enabled = false;
            checkBoxBrilato1stTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            checkBoxBrilato1stTime.Font = new System.Drawing.Font("Verdana", 7F);
            checkBoxBrilato1stTime.ForeColor = System.Drawing.Color.FromArgb(0, 0, 0);
            checkBoxBrilato1stTime.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            checkBoxBrilato1stTime.Location = new System.Drawing.Point(319, 24);
            checkBoxBrilato1stTime.Name = "checkBoxBrilato1stTime";
            guiWatcher1.SetNotifyOnChange(checkBoxBrilato1stTime, true);
            checkBoxBrilato1stTime.Size = new System.Drawing.Size(66, 16);
            checkBoxBrilato1stTime.TabIndex = 2;
            checkBoxBrilato1stTime.Text = "1. gang";
            checkBoxBrilato1stTime.UseVisualStyleBackColor = false;
            checkBoxBrilato1stTime.Value = choices.undetermined;
            // 
            // labelBrilatoVisitationPresent
            // 
            labelBrilatoVisitationPresent.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoVisitationPresent.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoVisitationPresent.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoVisitationPresent.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoVisitationPresent.Location = new System.Drawing.Point(207, 26);
            labelBrilatoVisitationPresent.Name = "labelBrilatoVisitationPresent";
            labelBrilatoVisitationPresent.Size = new System.Drawing.Size(120, 16);
            labelBrilatoVisitationPresent.TabIndex = 7;
            labelBrilatoVisitationPresent.Text = "Skemaet udfyldes for";
            // 
            // labelBrilatoVisitationdate
            // 
            labelBrilatoVisitationdate.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoVisitationdate.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoVisitationdate.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoVisitationdate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoVisitationdate.Location = new System.Drawing.Point(8, 24);
            labelBrilatoVisitationdate.Name = "labelBrilatoVisitationdate";
            labelBrilatoVisitationdate.Size = new System.Drawing.Size(88, 16);
            labelBrilatoVisitationdate.TabIndex = 5;
            labelBrilatoVisitationdate.Text = "Besøgsdato";
            // 
            // labelBrilatoVisitCreateDateValue
            // 
            labelBrilatoVisitCreateDateValue.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoVisitCreateDateValue.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoVisitCreateDateValue.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoVisitCreateDateValue.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoVisitCreateDateValue.Location = new System.Drawing.Point(279, 8);
            labelBrilatoVisitCreateDateValue.Name = "labelBrilatoVisitCreateDateValue";
            labelBrilatoVisitCreateDateValue.Size = new System.Drawing.Size(72, 16);
            labelBrilatoVisitCreateDateValue.TabIndex = 2;
            labelBrilatoVisitCreateDateValue.Text = "DD-MM-ÅÅÅÅ";
            // 
            // labelBrilatoMorsPhysicalBehaviour
            // 
            labelBrilatoMorsPhysicalBehaviour.BackColor = System.Drawing.Color.Transparent;
            labelBrilatoMorsPhysicalBehaviour.Font = new System.Drawing.Font("Verdana", 7F);
            labelBrilatoMorsPhysicalBehaviour.ForeColor = System.Drawing.Color.FromArgb(85, 85, 85);
            labelBrilatoMorsPhysicalBehaviour.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            labelBrilatoMorsPhysicalBehaviour.Location = new System.Drawing.Point(8, 8);
            labelBrilatoMorsPhysicalBehaviour.Name = "labelBrilatoMorsPhysicalBehaviour";
            labelBrilatoMorsPhysicalBehaviour.Size = new System.Drawing.Size(193, 16);
            labelBrilatoMorsPhysicalBehaviour.TabIndex = 0;
            labelBrilatoMorsPhysicalBehaviour.Text = "Brilato Male Depression Scale";
            // 
            // guiWatcher1
            // 
            guiWatcher1.ContentChanged += new System.EventHandler(guiWatcher1_ContentChanged);
            // 
            // guiValidator1
            // 
            guiValidator1.CurrentState = true;
            guiValidator1.SetFocusOnError = false;
            // 
            // BrilatoErrorProvider
            // 
            BrilatoErrorProvider.ContainerControl = this;
            // 
            // BrilatoSchemaControl
            // 
            this.Controls.Add(panelMid);
            this.Controls.Add(panelBottom);
            this.Controls.Add(panelTopBrilatoSchema);
            this.Name = "ctrlBrilatoSchema";
            this.Size = new System.Drawing.Size(723, 1032);
            panelBottom.ResumeLayout(false);
            panelMid.ResumeLayout(false);
            panelBrilatoDetail.ResumeLayout(false);
            panel45.ResumeLayout(false);
            panel46.ResumeLayout(false);
            panel46.PerformLayout();
            panel1.ResumeLayout(false);
            panel47.ResumeLayout(false);
            panel42.ResumeLayout(false);
            panel4.ResumeLayout(false);
            panel4.PerformLayout();
            panel43.ResumeLayout(false);
            panel43.PerformLayout();
            panel5.ResumeLayout(false);
            panel6.ResumeLayout(false);
            panel36.ResumeLayout(false);
            panel7.ResumeLayout(false);
            panel7.PerformLayout();
            panel44.ResumeLayout(false);
            panel8.ResumeLayout(false);
            panel40.ResumeLayout(false);
            panel40.PerformLayout();
            panel31.ResumeLayout(false);
            panel41.ResumeLayout(false);
            panel34.ResumeLayout(false);
            panel34.PerformLayout();
            panel28.ResumeLayout(false);
            panel35.ResumeLayout(false);
            panel29.ResumeLayout(false);
            panel29.PerformLayout();
            panel24.ResumeLayout(false);
            panel30.ResumeLayout(false);
            panel20.ResumeLayout(false);
            panel25.ResumeLayout(false);
            panel25.PerformLayout();
            panel22.ResumeLayout(false);
            panel22.PerformLayout();
            panel26.ResumeLayout(false);
            panel15.ResumeLayout(false);
            panel23.ResumeLayout(false);
            panel16.ResumeLayout(false);
            panel16.PerformLayout();
            panel12.ResumeLayout(false);
            panel17.ResumeLayout(false);
            panel13.ResumeLayout(false);
            panel13.PerformLayout();
            panel9.ResumeLayout(false);
            panel14.ResumeLayout(false);
            panel10.ResumeLayout(false);
            panel10.PerformLayout();
            panel11.ResumeLayout(false);
            panel37.ResumeLayout(false);
            panel37.PerformLayout();
            panel38.ResumeLayout(false);
            panel39.ResumeLayout(false);
            panel39.PerformLayout();
            panel33.ResumeLayout(false);
            panel33.PerformLayout();
            panel19.ResumeLayout(false);
            panel18.ResumeLayout(false);
            panel2.ResumeLayout(false);
            panel2.PerformLayout();
            panel3.ResumeLayout(false);
            panel27.ResumeLayout(false);
            panel32.ResumeLayout(false);
            panelTopBrilatoSchema.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(BrilatoErrorProvider)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion
    }
}
