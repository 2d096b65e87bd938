/*
 * Builds a statistics screen as a Windows Forms user control, with a filter group on the left
 * (local area, district, person, archive status and two date ranges), a report chooser on the
 * right with a description label and Excel and report buttons, and a result list below.
 * InitializeComponent, called once from the constructor, creates every control and sets its
 * properties and layout. Several filter inputs are registered with guiWatcher1 so that their
 * changes are reported.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using PrireRel.Data;
using PrireRel.Controls;
using PrireRel.ObdeRa.Controls;

using log4net;

namespace PrireRel.ObdeRa.Statistics.UI.LocalStatistics
{
    public class LocalStatisticsControl : UserControl
    {
        /// <summary>
        /// Owns guiValidator1, errorProvider1 and guiWatcher1, which are built with it, so Dispose
        /// releases them through it.
        /// </summary>
        private System.ComponentModel.IContainer components;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxResult;
        /// <summary>
        /// Internal so other types in the assembly can fill and read the result list, which shows
        /// six columns and opens contextMenuResultList.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ListView listViewResult;
        internal System.Windows.Forms.ColumnHeader columnHeader1;
        private System.Windows.Forms.ColumnHeader columnHeader2;
        private System.Windows.Forms.ColumnHeader columnHeader3;
        private System.Windows.Forms.ColumnHeader columnHeader4;
        private System.Windows.Forms.ColumnHeader columnHeader5;
        private System.Windows.Forms.ColumnHeader columnHeader6;
        private PrireRel.ObdeRa.Controls.Panel panelTopGroupBoxes;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBoxChooseReport;
        internal PrireRel.ObdeRa.Controls.Label labelReportDescription;
        internal PrireRel.ObdeRa.Controls.Button buttonGenerate;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxReports;
        internal PrireRel.ObdeRa.Controls.TextBox textBoxNote;
        internal PrireRel.ObdeRa.Controls.Label labelText;
        internal PrireRel.ObdeRa.Controls.Label labelReport;
        internal PrireRel.ObdeRa.Controls.GroupBox groupBox1;
        internal PrireRel.ObdeRa.Controls.TextBox textBox1;
        internal PrireRel.ObdeRa.Controls.Label label2;
        internal PrireRel.ObdeRa.Controls.Label labelAgeIntervalFrom;
        internal PrireRel.ObdeRa.Controls.Label label3;
        internal PrireRel.ObdeRa.Controls.Label labelActivityInterval;
        internal PrireRel.ObdeRa.Controls.Label labelActivityIntervalFrom;
        internal PrireRel.ObdeRa.Controls.Label labelActivityIntervalTo;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxPerson;
        internal PrireRel.ObdeRa.Controls.Label label6;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxDistrict;
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxLocalArea;
        internal PrireRel.ObdeRa.Controls.Label label20;
        internal PrireRel.ObdeRa.Controls.Label label10;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerBirthDayIntervalTo;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerBirthDayIntervalFrom;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerActivityIntervalTo;
        internal PrireRel.ObdeRa.Controls.SimpleDateTimePicker simpleDateTimePickerActivityIntervalFrom;
        internal PrireRel.ObdeRa.Controls.Label labelAgeIntervalTo;
        internal PrireRel.ObdeRa.Controls.Button buttonFind;
        private PrireRel.Controls.GUIValidator guiValidator1;
        private System.Windows.Forms.ErrorProvider errorProvider1;
        /// <summary>
        /// Watches the local area, district, person and archive combo boxes and all four date
        /// pickers, but not comboBoxReports.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.GUIWatcher guiWatcher1;
        internal System.Windows.Forms.ContextMenu contextMenuResultList;
        internal System.Windows.Forms.MenuItem menuItemOpen;
        internal PrireRel.ObdeRa.Controls.Button buttonExcel;
        /// <summary>
        /// Holds three fixed choices set in InitializeComponent, for all, archived and
        /// non-archived.
        /// </summary>
        internal PrireRel.ObdeRa.Controls.ComboBox comboBoxArchived;
        internal PrireRel.ObdeRa.Controls.Label label1;

        public LocalStatisticsControl()
        {
            // Must run first, because every control field stays null until it returns.
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            // Releases the container only on an explicit dispose, not when called from a
            // finalizer.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Suspends layout on each container while properties are set and resumes it at the end, so
        /// the top-docked 206-pixel panel and the anchored result box are placed once; the date
        /// pickers start at DateTime ticks 0.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(LocalStatisticsControl));
            this.groupBoxResult = new PrireRel.ObdeRa.Controls.GroupBox();
            this.listViewResult = new PrireRel.ObdeRa.Controls.ListView();
            this.columnHeader1 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader2 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader3 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader4 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader5 = new System.Windows.Forms.ColumnHeader();
            this.columnHeader6 = new System.Windows.Forms.ColumnHeader();
            this.contextMenuResultList = new System.Windows.Forms.ContextMenu();
            this.menuItemOpen = new System.Windows.Forms.MenuItem();
            this.panelTopGroupBoxes = new PrireRel.ObdeRa.Controls.Panel();
            this.groupBox1 = new PrireRel.ObdeRa.Controls.GroupBox();
            this.comboBoxArchived = new PrireRel.ObdeRa.Controls.ComboBox();
            this.buttonFind = new PrireRel.ObdeRa.Controls.Button();
            this.simpleDateTimePickerBirthDayIntervalTo = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerBirthDayIntervalFrom = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerActivityIntervalTo = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.simpleDateTimePickerActivityIntervalFrom = new PrireRel.ObdeRa.Controls.SimpleDateTimePicker();
            this.labelAgeIntervalTo = new PrireRel.ObdeRa.Controls.Label();
            this.labelAgeIntervalFrom = new PrireRel.ObdeRa.Controls.Label();
            this.label3 = new PrireRel.ObdeRa.Controls.Label();
            this.labelActivityIntervalFrom = new PrireRel.ObdeRa.Controls.Label();
            this.labelActivityIntervalTo = new PrireRel.ObdeRa.Controls.Label();
            this.labelActivityInterval = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxPerson = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label6 = new PrireRel.ObdeRa.Controls.Label();
            this.comboBoxDistrict = new PrireRel.ObdeRa.Controls.ComboBox();
            this.comboBoxLocalArea = new PrireRel.ObdeRa.Controls.ComboBox();
            this.label20 = new PrireRel.ObdeRa.Controls.Label();
            this.label10 = new PrireRel.ObdeRa.Controls.Label();
            this.textBox1 = new PrireRel.ObdeRa.Controls.TextBox();
            this.label2 = new PrireRel.ObdeRa.Controls.Label();
            this.label1 = new PrireRel.ObdeRa.Controls.Label();
            this.groupBoxChooseReport = new PrireRel.ObdeRa.Controls.GroupBox();
            this.buttonExcel = new PrireRel.ObdeRa.Controls.Button();
            this.labelReportDescription = new PrireRel.ObdeRa.Controls.Label();
            this.buttonGenerate = new PrireRel.ObdeRa.Controls.Button();
            this.comboBoxReports = new PrireRel.ObdeRa.Controls.ComboBox();
            this.textBoxNote = new PrireRel.ObdeRa.Controls.TextBox();
            this.labelText = new PrireRel.ObdeRa.Controls.Label();
            this.labelReport = new PrireRel.ObdeRa.Controls.Label();
            this.guiValidator1 = new PrireRel.Controls.GUIValidator(this.components);
            this.errorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
            this.guiWatcher1 = new PrireRel.ObdeRa.Controls.GUIWatcher(this.components);
            this.groupBoxResult.SuspendLayout();
            this.panelTopGroupBoxes.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.groupBoxChooseReport.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).BeginInit();
            this.SuspendLayout();
            // 
            // groupBoxResult
            // 
            this.groupBoxResult.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.groupBoxResult.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxResult.Controls.Add(this.listViewResult);
            this.groupBoxResult.Location = new System.Drawing.Point(0, 188);
            this.groupBoxResult.Name = "groupBoxResult";
            this.groupBoxResult.Size = new System.Drawing.Size(808, 166);
            this.groupBoxResult.TabIndex = 4;
            this.groupBoxResult.TabStop = false;
            this.groupBoxResult.Text = "Resultat";
            // 
            // listViewResult
            // 
            this.listViewResult.AllowColumnReorder = true;
            this.listViewResult.AllowColumnSort = true;
            this.listViewResult.AllowColumnToggling = false;
            this.listViewResult.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewResult.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(223)))), ((int)(((byte)(242)))), ((int)(((byte)(219)))));
            this.listViewResult.CheckChangeOnDoubleClick = true;
            this.listViewResult.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewResult.CheckedDataObjects")));
            this.listViewResult.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeader1,
            this.columnHeader2,
            this.columnHeader3,
            this.columnHeader4,
            this.columnHeader5,
            this.columnHeader6});
            this.listViewResult.ConfigName = "listViewChildrenStatistics";
            this.listViewResult.ContextMenu = this.contextMenuResultList;
            this.listViewResult.DataList = null;
            this.listViewResult.DefaultSortedColumnIndex = 0;
            this.listViewResult.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewResult.EnableSearch = false;
            this.listViewResult.FitToPage = false;
            this.listViewResult.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewResult.ForeColor = System.Drawing.Color.Black;
            this.listViewResult.FullRowSelect = true;
            this.listViewResult.GridLines = true;
            this.listViewResult.HideSelection = false;
            this.listViewResult.ListViewFormat = null;
            this.listViewResult.Location = new System.Drawing.Point(4, 19);
            this.listViewResult.Name = "listViewResult";
            this.listViewResult.SelectedDataObject = null;
            this.listViewResult.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewResult.SelectedDataObjects")));
            this.listViewResult.Size = new System.Drawing.Size(800, 141);
            this.listViewResult.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewResult.StatusMessageHandler = null;
            this.listViewResult.TabIndex = 6;
            this.listViewResult.Title = "";
            this.listViewResult.UseColoredList = false;
            this.listViewResult.UseCompatibleStateImageBehavior = false;
            this.listViewResult.View = System.Windows.Forms.View.Details;
            // 
            // columnHeader1
            // 
            this.columnHeader1.Text = "CPR";
            this.columnHeader1.Width = 118;
            // 
            // columnHeader2
            // 
            this.columnHeader2.Text = "Fornavn";
            this.columnHeader2.Width = 156;
            // 
            // columnHeader3
            // 
            this.columnHeader3.Text = "Efternavn";
            this.columnHeader3.Width = 167;
            // 
            // columnHeader4
            // 
            this.columnHeader4.Text = "Lokalområde";
            this.columnHeader4.Width = 119;
            // 
            // columnHeader5
            // 
            this.columnHeader5.Text = "Distrikt";
            this.columnHeader5.Width = 110;
            // 
            // columnHeader6
            // 
            this.columnHeader6.Text = "Fagperson";
            this.columnHeader6.Width = 126;
            // 
            // contextMenuResultList
            // 
            this.contextMenuResultList.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemOpen});
            // 
            // menuItemOpen
            // 
            this.menuItemOpen.DefaultItem = true;
            this.menuItemOpen.Index = 0;
            this.menuItemOpen.Text = "&Åbn";
            // 
            // panelTopGroupBoxes
            // 
            this.panelTopGroupBoxes.Controls.Add(this.groupBox1);
            this.panelTopGroupBoxes.Controls.Add(this.groupBoxChooseReport);
            this.panelTopGroupBoxes.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelTopGroupBoxes.Location = new System.Drawing.Point(0, 0);
            this.panelTopGroupBoxes.Name = "panelTopGroupBoxes";
            this.panelTopGroupBoxes.Size = new System.Drawing.Size(808, 206);
            this.panelTopGroupBoxes.TabIndex = 5;
            // 
            // groupBox1
            // 
            this.groupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox1.Controls.Add(this.comboBoxArchived);
            this.groupBox1.Controls.Add(this.buttonFind);
            this.groupBox1.Controls.Add(this.simpleDateTimePickerBirthDayIntervalTo);
            this.groupBox1.Controls.Add(this.simpleDateTimePickerBirthDayIntervalFrom);
            this.groupBox1.Controls.Add(this.simpleDateTimePickerActivityIntervalTo);
            this.groupBox1.Controls.Add(this.simpleDateTimePickerActivityIntervalFrom);
            this.groupBox1.Controls.Add(this.labelAgeIntervalTo);
            this.groupBox1.Controls.Add(this.labelAgeIntervalFrom);
            this.groupBox1.Controls.Add(this.labelActivityIntervalFrom);
            this.groupBox1.Controls.Add(this.labelActivityIntervalTo);
            this.groupBox1.Controls.Add(this.labelActivityInterval);
            this.groupBox1.Controls.Add(this.comboBoxPerson);
            this.groupBox1.Controls.Add(this.comboBoxDistrict);
            this.groupBox1.Controls.Add(this.comboBoxLocalArea);
            this.groupBox1.Controls.Add(this.label10);
            this.groupBox1.Controls.Add(this.textBox1);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.label20);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Left;
            this.groupBox1.Location = new System.Drawing.Point(0, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(378, 206);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Generel information";
            // 
            // comboBoxArchived
            // 
            this.comboBoxArchived.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxArchived.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxArchived.ItemHeight = 12;
            this.comboBoxArchived.Items.AddRange(new object[] {
            "Alle",
            "Arkiverede",
            "Ikke-arkiverede"});
            this.comboBoxArchived.Location = new System.Drawing.Point(176, 95);
            this.comboBoxArchived.MaxDropDownItems = 25;
            this.comboBoxArchived.Name = "comboBoxArchived";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxArchived, true);
            this.comboBoxArchived.Size = new System.Drawing.Size(186, 19);
            this.comboBoxArchived.TabIndex = 4;
            // 
            // buttonFind
            // 
            this.buttonFind.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonFind.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonFind.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonFind.Location = new System.Drawing.Point(313, 174);
            this.buttonFind.Name = "buttonFind";
            this.buttonFind.Size = new System.Drawing.Size(49, 20);
            this.buttonFind.TabIndex = 100;
            this.buttonFind.Text = "&Søg";
            this.buttonFind.UseVisualStyleBackColor = false;
            // 
            // simpleDateTimePickerBirthDayIntervalTo
            // 
            this.simpleDateTimePickerBirthDayIntervalTo.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerBirthDayIntervalTo.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerBirthDayIntervalTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerBirthDayIntervalTo.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerBirthDayIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerBirthDayIntervalTo.FourDigitYear = true;
            this.simpleDateTimePickerBirthDayIntervalTo.Location = new System.Drawing.Point(294, 122);
            this.simpleDateTimePickerBirthDayIntervalTo.Name = "simpleDateTimePickerBirthDayIntervalTo";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerBirthDayIntervalTo, true);
            this.simpleDateTimePickerBirthDayIntervalTo.Size = new System.Drawing.Size(68, 16);
            this.simpleDateTimePickerBirthDayIntervalTo.TabIndex = 60;
            this.simpleDateTimePickerBirthDayIntervalTo.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerBirthDayIntervalFrom
            // 
            this.simpleDateTimePickerBirthDayIntervalFrom.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerBirthDayIntervalFrom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerBirthDayIntervalFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerBirthDayIntervalFrom.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerBirthDayIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerBirthDayIntervalFrom.FourDigitYear = true;
            this.simpleDateTimePickerBirthDayIntervalFrom.Location = new System.Drawing.Point(201, 122);
            this.simpleDateTimePickerBirthDayIntervalFrom.Name = "simpleDateTimePickerBirthDayIntervalFrom";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerBirthDayIntervalFrom, true);
            this.simpleDateTimePickerBirthDayIntervalFrom.Size = new System.Drawing.Size(68, 16);
            this.simpleDateTimePickerBirthDayIntervalFrom.TabIndex = 50;
            this.simpleDateTimePickerBirthDayIntervalFrom.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerActivityIntervalTo
            // 
            this.simpleDateTimePickerActivityIntervalTo.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerActivityIntervalTo.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerActivityIntervalTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerActivityIntervalTo.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerActivityIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerActivityIntervalTo.FourDigitYear = true;
            this.simpleDateTimePickerActivityIntervalTo.Location = new System.Drawing.Point(294, 147);
            this.simpleDateTimePickerActivityIntervalTo.Name = "simpleDateTimePickerActivityIntervalTo";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerActivityIntervalTo, true);
            this.simpleDateTimePickerActivityIntervalTo.Size = new System.Drawing.Size(68, 16);
            this.simpleDateTimePickerActivityIntervalTo.TabIndex = 80;
            this.simpleDateTimePickerActivityIntervalTo.Value = new System.DateTime(0L);
            // 
            // simpleDateTimePickerActivityIntervalFrom
            // 
            this.simpleDateTimePickerActivityIntervalFrom.BackColor = System.Drawing.Color.White;
            this.simpleDateTimePickerActivityIntervalFrom.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.simpleDateTimePickerActivityIntervalFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.simpleDateTimePickerActivityIntervalFrom.DateTime = new System.DateTime(0L);
            this.simpleDateTimePickerActivityIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.simpleDateTimePickerActivityIntervalFrom.FourDigitYear = true;
            this.simpleDateTimePickerActivityIntervalFrom.Location = new System.Drawing.Point(201, 147);
            this.simpleDateTimePickerActivityIntervalFrom.Name = "simpleDateTimePickerActivityIntervalFrom";
            this.guiWatcher1.SetNotifyOnChange(this.simpleDateTimePickerActivityIntervalFrom, true);
            this.simpleDateTimePickerActivityIntervalFrom.Size = new System.Drawing.Size(68, 16);
            this.simpleDateTimePickerActivityIntervalFrom.TabIndex = 70;
            this.simpleDateTimePickerActivityIntervalFrom.Value = new System.DateTime(0L);
            // 
            // labelAgeIntervalTo
            // 
            this.labelAgeIntervalTo.BackColor = System.Drawing.Color.Transparent;
            this.labelAgeIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAgeIntervalTo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAgeIntervalTo.Location = new System.Drawing.Point(268, 123);
            this.labelAgeIntervalTo.Name = "labelAgeIntervalTo";
            this.labelAgeIntervalTo.Size = new System.Drawing.Size(24, 16);
            this.labelAgeIntervalTo.TabIndex = 31;
            this.labelAgeIntervalTo.Text = "Til";
            this.labelAgeIntervalTo.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelAgeIntervalFrom
            // 
            this.labelAgeIntervalFrom.BackColor = System.Drawing.Color.Transparent;
            this.labelAgeIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelAgeIntervalFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelAgeIntervalFrom.Location = new System.Drawing.Point(174, 123);
            this.labelAgeIntervalFrom.Name = "labelAgeIntervalFrom";
            this.labelAgeIntervalFrom.Size = new System.Drawing.Size(24, 16);
            this.labelAgeIntervalFrom.TabIndex = 28;
            this.labelAgeIntervalFrom.Text = "Fra";
            this.labelAgeIntervalFrom.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.Font = new System.Drawing.Font("Verdana", 7F);
            this.label3.ForeColor = System.Drawing.Color.Black;
            this.label3.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label3.Location = new System.Drawing.Point(9, 74);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(260, 16);
            this.label3.TabIndex = 27;
            this.label3.Text = "Primær sundhedsplejerske";
            // 
            // labelActivityIntervalFrom
            // 
            this.labelActivityIntervalFrom.BackColor = System.Drawing.Color.Transparent;
            this.labelActivityIntervalFrom.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelActivityIntervalFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelActivityIntervalFrom.Location = new System.Drawing.Point(174, 148);
            this.labelActivityIntervalFrom.Name = "labelActivityIntervalFrom";
            this.labelActivityIntervalFrom.Size = new System.Drawing.Size(24, 16);
            this.labelActivityIntervalFrom.TabIndex = 28;
            this.labelActivityIntervalFrom.Text = "Fra";
            this.labelActivityIntervalFrom.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelActivityIntervalTo
            // 
            this.labelActivityIntervalTo.BackColor = System.Drawing.Color.Transparent;
            this.labelActivityIntervalTo.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelActivityIntervalTo.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelActivityIntervalTo.Location = new System.Drawing.Point(268, 148);
            this.labelActivityIntervalTo.Name = "labelActivityIntervalTo";
            this.labelActivityIntervalTo.Size = new System.Drawing.Size(24, 16);
            this.labelActivityIntervalTo.TabIndex = 31;
            this.labelActivityIntervalTo.Text = "Til";
            this.labelActivityIntervalTo.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelActivityInterval
            // 
            this.labelActivityInterval.BackColor = System.Drawing.Color.Transparent;
            this.labelActivityInterval.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelActivityInterval.ForeColor = System.Drawing.Color.Black;
            this.labelActivityInterval.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelActivityInterval.Location = new System.Drawing.Point(9, 148);
            this.labelActivityInterval.Name = "labelActivityInterval";
            this.labelActivityInterval.Size = new System.Drawing.Size(195, 16);
            this.labelActivityInterval.TabIndex = 21;
            this.labelActivityInterval.Text = "Aktivitetsperiode";
            // 
            // comboBoxPerson
            // 
            this.comboBoxPerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxPerson.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxPerson.ItemHeight = 12;
            this.comboBoxPerson.Location = new System.Drawing.Point(176, 71);
            this.comboBoxPerson.MaxDropDownItems = 25;
            this.comboBoxPerson.Name = "comboBoxPerson";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxPerson, true);
            this.comboBoxPerson.Size = new System.Drawing.Size(186, 19);
            this.comboBoxPerson.TabIndex = 3;
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.Font = new System.Drawing.Font("Verdana", 7F);
            this.label6.ForeColor = System.Drawing.Color.Black;
            this.label6.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label6.Location = new System.Drawing.Point(9, 52);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(153, 16);
            this.label6.TabIndex = 26;
            this.label6.Text = "Distrikt";
            // 
            // comboBoxDistrict
            // 
            this.comboBoxDistrict.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxDistrict.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxDistrict.ItemHeight = 12;
            this.comboBoxDistrict.Location = new System.Drawing.Point(176, 48);
            this.comboBoxDistrict.MaxDropDownItems = 25;
            this.comboBoxDistrict.Name = "comboBoxDistrict";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxDistrict, true);
            this.comboBoxDistrict.Size = new System.Drawing.Size(186, 19);
            this.comboBoxDistrict.TabIndex = 2;
            // 
            // comboBoxLocalArea
            // 
            this.comboBoxLocalArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxLocalArea.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxLocalArea.ItemHeight = 12;
            this.comboBoxLocalArea.Location = new System.Drawing.Point(176, 25);
            this.comboBoxLocalArea.MaxDropDownItems = 25;
            this.comboBoxLocalArea.Name = "comboBoxLocalArea";
            this.guiWatcher1.SetNotifyOnChange(this.comboBoxLocalArea, true);
            this.comboBoxLocalArea.Size = new System.Drawing.Size(186, 19);
            this.comboBoxLocalArea.TabIndex = 1;
            // 
            // label20
            // 
            this.label20.BackColor = System.Drawing.Color.Transparent;
            this.label20.Font = new System.Drawing.Font("Verdana", 7F);
            this.label20.ForeColor = System.Drawing.Color.Black;
            this.label20.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label20.Location = new System.Drawing.Point(9, 29);
            this.label20.Name = "label20";
            this.label20.Size = new System.Drawing.Size(155, 16);
            this.label20.TabIndex = 25;
            this.label20.Text = "Lokalområde";
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.Font = new System.Drawing.Font("Verdana", 7F);
            this.label10.ForeColor = System.Drawing.Color.Black;
            this.label10.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label10.Location = new System.Drawing.Point(9, 123);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(195, 16);
            this.label10.TabIndex = 21;
            this.label10.Text = "Barn født inden for periode";
            // 
            // textBox1
            // 
            this.textBox1.BackColor = System.Drawing.Color.White;
            this.textBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.textBox1.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBox1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBox1.Location = new System.Drawing.Point(95, 224);
            this.textBox1.Multiline = true;
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(232, 73);
            this.textBox1.TabIndex = 3;
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.Font = new System.Drawing.Font("Verdana", 7F);
            this.label2.ForeColor = System.Drawing.Color.Black;
            this.label2.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label2.Location = new System.Drawing.Point(22, 224);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(64, 16);
            this.label2.TabIndex = 2;
            this.label2.Text = "Tekst";
            this.label2.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.Font = new System.Drawing.Font("Verdana", 7F);
            this.label1.ForeColor = System.Drawing.Color.Black;
            this.label1.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.label1.Location = new System.Drawing.Point(9, 98);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(195, 16);
            this.label1.TabIndex = 105;
            this.label1.Text = "Status";
            // 
            // groupBoxChooseReport
            // 
            this.groupBoxChooseReport.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.groupBoxChooseReport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink;
            this.groupBoxChooseReport.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBoxChooseReport.Controls.Add(this.buttonExcel);
            this.groupBoxChooseReport.Controls.Add(this.labelReportDescription);
            this.groupBoxChooseReport.Controls.Add(this.buttonGenerate);
            this.groupBoxChooseReport.Controls.Add(this.comboBoxReports);
            this.groupBoxChooseReport.Controls.Add(this.textBoxNote);
            this.groupBoxChooseReport.Controls.Add(this.labelText);
            this.groupBoxChooseReport.Controls.Add(this.labelReport);
            this.groupBoxChooseReport.Location = new System.Drawing.Point(377, 0);
            this.groupBoxChooseReport.Name = "groupBoxChooseReport";
            this.groupBoxChooseReport.Size = new System.Drawing.Size(431, 206);
            this.groupBoxChooseReport.TabIndex = 2;
            this.groupBoxChooseReport.TabStop = false;
            this.groupBoxChooseReport.Text = "Vælg rapport";
            // 
            // buttonExcel
            // 
            this.buttonExcel.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.buttonExcel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonExcel.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonExcel.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonExcel.Location = new System.Drawing.Point(256, 174);
            this.buttonExcel.Name = "buttonExcel";
            this.buttonExcel.Size = new System.Drawing.Size(81, 20);
            this.buttonExcel.TabIndex = 6;
            this.buttonExcel.Text = "&Excel";
            this.buttonExcel.UseVisualStyleBackColor = false;
            // 
            // labelReportDescription
            // 
            this.labelReportDescription.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.labelReportDescription.BackColor = System.Drawing.Color.Transparent;
            this.labelReportDescription.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(89)))), ((int)(((byte)(216)))), ((int)(((byte)(128)))));
            this.labelReportDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.labelReportDescription.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelReportDescription.Location = new System.Drawing.Point(64, 57);
            this.labelReportDescription.Name = "labelReportDescription";
            this.labelReportDescription.Padding = new System.Windows.Forms.Padding(0, 2, 0, 2);
            this.labelReportDescription.Size = new System.Drawing.Size(360, 111);
            this.labelReportDescription.TabIndex = 5;
            this.labelReportDescription.Text = "Beskrivelse af rapport...";
            // 
            // buttonGenerate
            // 
            this.buttonGenerate.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            this.buttonGenerate.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(230)))), ((int)(((byte)(248)))), ((int)(((byte)(227)))));
            this.buttonGenerate.DialogResult = System.Windows.Forms.DialogResult.None;
            this.buttonGenerate.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.buttonGenerate.Location = new System.Drawing.Point(343, 174);
            this.buttonGenerate.Name = "buttonGenerate";
            this.buttonGenerate.Size = new System.Drawing.Size(81, 20);
            this.buttonGenerate.TabIndex = 7;
            this.buttonGenerate.Text = "&Rapport";
            this.buttonGenerate.UseVisualStyleBackColor = false;
            // 
            // comboBoxReports
            // 
            this.comboBoxReports.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            this.comboBoxReports.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxReports.Font = new System.Drawing.Font("Verdana", 7F);
            this.comboBoxReports.ItemHeight = 12;
            this.comboBoxReports.Location = new System.Drawing.Point(64, 25);
            this.comboBoxReports.MaxDropDownItems = 25;
            this.comboBoxReports.Name = "comboBoxReports";
            this.comboBoxReports.Size = new System.Drawing.Size(360, 19);
            this.comboBoxReports.TabIndex = 1;
            // 
            // textBoxNote
            // 
            this.textBoxNote.BackColor = System.Drawing.Color.White;
            this.textBoxNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.textBoxNote.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxNote.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
            this.textBoxNote.Location = new System.Drawing.Point(95, 224);
            this.textBoxNote.Multiline = true;
            this.textBoxNote.Name = "textBoxNote";
            this.textBoxNote.Size = new System.Drawing.Size(232, 73);
            this.textBoxNote.TabIndex = 3;
            // 
            // labelText
            // 
            this.labelText.BackColor = System.Drawing.Color.Transparent;
            this.labelText.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelText.ForeColor = System.Drawing.Color.Black;
            this.labelText.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelText.Location = new System.Drawing.Point(22, 224);
            this.labelText.Name = "labelText";
            this.labelText.Size = new System.Drawing.Size(64, 16);
            this.labelText.TabIndex = 2;
            this.labelText.Text = "Tekst";
            this.labelText.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // labelReport
            // 
            this.labelReport.BackColor = System.Drawing.Color.Transparent;
            this.labelReport.Font = new System.Drawing.Font("Verdana", 7F);
            this.labelReport.ForeColor = System.Drawing.Color.Black;
            this.labelReport.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.labelReport.Location = new System.Drawing.Point(6, 28);
            this.labelReport.Name = "labelReport";
            this.labelReport.Size = new System.Drawing.Size(56, 16);
            this.labelReport.TabIndex = 0;
            this.labelReport.Text = "Rapport";
            // 
            // guiValidator1
            // 
            this.guiValidator1.CurrentState = true;
            this.guiValidator1.SetFocusOnError = false;
            // 
            // errorProvider1
            // 
            this.errorProvider1.ContainerControl = this;
            // 
            // LocalStatisticsControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.groupBoxResult);
            this.Controls.Add(this.panelTopGroupBoxes);
            this.Name = "LocalStatisticsControl";
            this.Size = new System.Drawing.Size(808, 354);
            this.groupBoxResult.ResumeLayout(false);
            this.panelTopGroupBoxes.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBoxChooseReport.ResumeLayout(false);
            this.groupBoxChooseReport.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.errorProvider1)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
