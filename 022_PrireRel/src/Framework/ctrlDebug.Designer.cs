
using PrireRel.Framework;

namespace PrireRel.Framework
{
    partial class ctrlDebug : System.Windows.Forms.UserControl
    {
        #region Component Designer generated code

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ctrlDebug));
            this.contextMenuLog = new System.Windows.Forms.ContextMenu();
            this.menuItemClearLogWinow = new System.Windows.Forms.MenuItem();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.contextMenuCommandList = new System.Windows.Forms.ContextMenu();
            this.menuItemClearCommandList = new System.Windows.Forms.MenuItem();
            this.contextMenuDataManagerList = new System.Windows.Forms.ContextMenu();
            this.menuItemRefreshDataManagerList = new System.Windows.Forms.MenuItem();
            this.menuItemClearDataManagerCache = new System.Windows.Forms.MenuItem();
            this.tabControlMain = new PrireRel.Controls.TabControl();
            this.tabPageLog = new System.Windows.Forms.TabPage();
            this.panelLogHolder = new WELDAZO.Controls.Panel();
            this.richTextBoxLog = new PrireRel.Controls.RichTextBox();
            this.panelLogOptions = new PrireRel.Controls.Panel();
            this.comboBoxFilter = new PrireRel.Controls.ComboBox();
            this.label1 = new PrireRel.Controls.Label();
            this.tabPageServerCommunication = new System.Windows.Forms.TabPage();
            this.groupBoxPanel1 = new System.Windows.Forms.Panel();
            this.groupBoxResponse = new PrireRel.Controls.GroupBox();
            this.textBoxResponse = new System.Windows.Forms.TextBox();
            this.groupBoxRequest = new PrireRel.Controls.GroupBox();
            this.textBoxRequest = new System.Windows.Forms.TextBox();
            this.groupBox1 = new PrireRel.Controls.GroupBox();
            this.label10 = new PrireRel.Controls.Label();
            this.labelDuration = new PrireRel.Controls.Label();
            this.labelBinary = new PrireRel.Controls.Label();
            this.labelZipped = new PrireRel.Controls.Label();
            this.label7 = new PrireRel.Controls.Label();
            this.label6 = new PrireRel.Controls.Label();
            this.label8 = new PrireRel.Controls.Label();
            this.labelTotalTime = new PrireRel.Controls.Label();
            this.labelResponseSize = new PrireRel.Controls.Label();
            this.labelRequestSize = new PrireRel.Controls.Label();
            this.label9 = new PrireRel.Controls.Label();
            this.labelCommand = new PrireRel.Controls.Label();
            this.label4 = new PrireRel.Controls.Label();
            this.labelTime = new PrireRel.Controls.Label();
            this.label3 = new PrireRel.Controls.Label();
            this.label2 = new PrireRel.Controls.Label();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.listViewCommands = new PrireRel.Controls.ListView();
            this.columnHeaderTime = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderCommand = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderDuration = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderRequestLength = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderResponseLength = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderBin = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderZipped = new System.Windows.Forms.ColumnHeader();
            this.tabPageDM = new System.Windows.Forms.TabPage();
            this.listViewDataManagers = new PrireRel.Controls.ListView();
            this.columnHeaderName = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderCachedObjects = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderCacheTimeout = new System.Windows.Forms.ColumnHeader();
            this.columnHeaderBinary = new System.Windows.Forms.ColumnHeader();
            this.menuItemForceBinary = new System.Windows.Forms.MenuItem();
            this.menuItemForceXml = new System.Windows.Forms.MenuItem();
            this.tabControlMain.SuspendLayout();
            this.tabPageLog.SuspendLayout();
            this.panelLogHolder.SuspendLayout();
            this.panelLogOptions.SuspendLayout();
            this.tabPageServerCommunication.SuspendLayout();
            this.groupBoxPanel1.SuspendLayout();
            this.groupBoxResponse.SuspendLayout();
            this.groupBoxRequest.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.tabPageDM.SuspendLayout();
            this.SuspendLayout();
            // 
            // contextMenuLog
            // 
            this.contextMenuLog.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemClearLogWinow,
            this.menuItem1});
            // 
            // menuItemClearLogWinow
            // 
            this.menuItemClearLogWinow.Index = 0;
            this.menuItemClearLogWinow.Text = "&Clear";
            this.menuItemClearLogWinow.Click += new System.EventHandler(this.menuItem1_Click);
            // 
            // menuItem1
            // 
            this.menuItem1.Index = 1;
            this.menuItem1.Text = "Select &all";
            this.menuItem1.Click += new System.EventHandler(this.menuItem1_Click_1);
            // 
            // contextMenuCommandList
            // 
            this.contextMenuCommandList.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemClearCommandList});
            // 
            // menuItemClearCommandList
            // 
            this.menuItemClearCommandList.Index = 0;
            this.menuItemClearCommandList.Text = "&Clear";
            // 
            // contextMenuDataManagerList
            // 
            this.contextMenuDataManagerList.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.menuItemRefreshDataManagerList,
            this.menuItemClearDataManagerCache,
            this.menuItemForceBinary,
            this.menuItemForceXml});
            this.contextMenuDataManagerList.Popup += new System.EventHandler(this.contextMenuDataManagerList_Popup);
            // 
            // menuItemRefreshDataManagerList
            // 
            this.menuItemRefreshDataManagerList.Index = 0;
            this.menuItemRefreshDataManagerList.Text = "&Refresh";
            // 
            // menuItemClearDataManagerCache
            // 
            this.menuItemClearDataManagerCache.Index = 1;
            this.menuItemClearDataManagerCache.Text = "&Clear cache";
            this.menuItemClearDataManagerCache.Click += new System.EventHandler(this.menuItemClearDataManagerCache_Click);
            // 
            // tabControlMain
            // 
            this.tabControlMain.AllowCloseTabs = false;
            this.tabControlMain.AllowTabReordering = false;
            this.tabControlMain.Controls.Add(this.tabPageLog);
            this.tabControlMain.Controls.Add(this.tabPageServerCommunication);
            this.tabControlMain.Controls.Add(this.tabPageDM);
            this.tabControlMain.Dock = System.Windows.Forms.DockStyle.Fill;
            this.tabControlMain.Location = new System.Drawing.Point(0, 0);
            this.tabControlMain.Name = "tabControlMain";
            this.tabControlMain.SelectedIndex = 0;
            this.tabControlMain.Size = new System.Drawing.Size(800, 560);
            this.tabControlMain.TabIndex = 4;
            this.tabControlMain.SelectedIndexChanged += new System.EventHandler(this.tabControlMain_SelectedIndexChanged);
            // 
            // tabPageLog
            // 
            this.tabPageLog.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.tabPageLog.Controls.Add(this.panelLogHolder);
            this.tabPageLog.Controls.Add(this.panelLogOptions);
            this.tabPageLog.Location = new System.Drawing.Point(4, 25);
            this.tabPageLog.Name = "tabPageLog";
            this.tabPageLog.Size = new System.Drawing.Size(792, 531);
            this.tabPageLog.TabIndex = 0;
            this.tabPageLog.Text = "Log";
            // 
            // panelLogHolder
            // 
            this.panelLogHolder.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(55)))), ((int)(((byte)(188)))), ((int)(((byte)(254)))));
            this.panelLogHolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panelLogHolder.Controls.Add(this.richTextBoxLog);
            this.panelLogHolder.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panelLogHolder.Location = new System.Drawing.Point(0, 28);
            this.panelLogHolder.Name = "panelLogHolder";
            this.panelLogHolder.Padding = new System.Windows.Forms.Padding(1);
            this.panelLogHolder.Size = new System.Drawing.Size(792, 503);
            this.panelLogHolder.TabIndex = 6;
            // 
            // richTextBoxLog
            // 
            this.richTextBoxLog.BackColor = System.Drawing.Color.White;
            this.richTextBoxLog.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.richTextBoxLog.ContextMenu = this.contextMenuLog;
            this.richTextBoxLog.Dock = System.Windows.Forms.DockStyle.Fill;
            this.richTextBoxLog.Font = new System.Drawing.Font("Courier New", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.richTextBoxLog.Location = new System.Drawing.Point(1, 1);
            this.richTextBoxLog.Name = "richTextBoxLog";
            this.richTextBoxLog.Size = new System.Drawing.Size(790, 501);
            this.richTextBoxLog.TabIndex = 4;
            this.richTextBoxLog.Text = "";
            // 
            // panelLogOptions
            // 
            this.panelLogOptions.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.panelLogOptions.Controls.Add(this.comboBoxFilter);
            this.panelLogOptions.Controls.Add(this.label1);
            this.panelLogOptions.Dock = System.Windows.Forms.DockStyle.Top;
            this.panelLogOptions.Location = new System.Drawing.Point(0, 0);
            this.panelLogOptions.Name = "panelLogOptions";
            this.panelLogOptions.Size = new System.Drawing.Size(792, 28);
            this.panelLogOptions.TabIndex = 5;
            // 
            // comboBoxFilter
            // 
            this.comboBoxFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBoxFilter.Font = new System.Drawing.Font("Verdana", 8F);
            this.comboBoxFilter.FormattingEnabled = true;
            this.comboBoxFilter.Location = new System.Drawing.Point(34, 4);
            this.comboBoxFilter.Name = "comboBoxFilter";
            this.comboBoxFilter.Size = new System.Drawing.Size(82, 21);
            this.comboBoxFilter.TabIndex = 1;
            this.comboBoxFilter.SelectedIndexChanged += new System.EventHandler(this.comboBoxFilter_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label1.Location = new System.Drawing.Point(3, 7);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(37, 18);
            this.label1.TabIndex = 0;
            this.label1.Text = "&Filter";
            // 
            // tabPageServerCommunication
            // 
            this.tabPageServerCommunication.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.tabPageServerCommunication.Controls.Add(this.groupBoxPanel1);
            this.tabPageServerCommunication.Controls.Add(this.groupBox1);
            this.tabPageServerCommunication.Controls.Add(this.splitter1);
            this.tabPageServerCommunication.Controls.Add(this.listViewCommands);
            this.tabPageServerCommunication.Location = new System.Drawing.Point(4, 25);
            this.tabPageServerCommunication.Name = "tabPageServerCommunication";
            this.tabPageServerCommunication.Size = new System.Drawing.Size(792, 531);
            this.tabPageServerCommunication.TabIndex = 1;
            this.tabPageServerCommunication.Text = "Server Communication";
            // 
            // groupBoxPanel1
            // 
            this.groupBoxPanel1.BackColor = System.Drawing.Color.Transparent;
            this.groupBoxPanel1.Controls.Add(this.groupBoxResponse);
            this.groupBoxPanel1.Controls.Add(this.groupBoxRequest);
            this.groupBoxPanel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxPanel1.Font = new System.Drawing.Font("Verdana", 8F);
            this.groupBoxPanel1.Location = new System.Drawing.Point(304, 97);
            this.groupBoxPanel1.Name = "groupBoxPanel1";
            this.groupBoxPanel1.Size = new System.Drawing.Size(488, 434);
            this.groupBoxPanel1.TabIndex = 3;
            // 
            // groupBoxResponse
            // 
            this.groupBoxResponse.BackColor = System.Drawing.SystemColors.Control;
            this.groupBoxResponse.Controls.Add(this.textBoxResponse);
            this.groupBoxResponse.Dock = System.Windows.Forms.DockStyle.Fill;
            this.groupBoxResponse.Location = new System.Drawing.Point(0, 184);
            this.groupBoxResponse.Name = "groupBoxResponse";
            this.groupBoxResponse.Size = new System.Drawing.Size(488, 250);
            this.groupBoxResponse.TabIndex = 1;
            this.groupBoxResponse.TabStop = false;
            this.groupBoxResponse.Text = "Response";
            // 
            // textBoxResponse
            // 
            this.textBoxResponse.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.textBoxResponse.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBoxResponse.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxResponse.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxResponse.ForeColor = System.Drawing.SystemColors.WindowText;
            this.textBoxResponse.Location = new System.Drawing.Point(4, 19);
            this.textBoxResponse.Multiline = true;
            this.textBoxResponse.Name = "textBoxResponse";
            this.textBoxResponse.Size = new System.Drawing.Size(480, 225);
            this.textBoxResponse.TabIndex = 1;
            this.textBoxResponse.KeyDown += new System.Windows.Forms.KeyEventHandler(this.textBoxResponse_KeyDown);
            // 
            // groupBoxRequest
            // 
            this.groupBoxRequest.BackColor = System.Drawing.SystemColors.Control;
            this.groupBoxRequest.Controls.Add(this.textBoxRequest);
            this.groupBoxRequest.Dock = System.Windows.Forms.DockStyle.Top;
            this.groupBoxRequest.Location = new System.Drawing.Point(0, 0);
            this.groupBoxRequest.Name = "groupBoxRequest";
            this.groupBoxRequest.Size = new System.Drawing.Size(488, 184);
            this.groupBoxRequest.TabIndex = 0;
            this.groupBoxRequest.TabStop = false;
            this.groupBoxRequest.Text = "Request";
            // 
            // textBoxRequest
            // 
            this.textBoxRequest.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.textBoxRequest.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBoxRequest.Dock = System.Windows.Forms.DockStyle.Fill;
            this.textBoxRequest.Font = new System.Drawing.Font("Verdana", 7F);
            this.textBoxRequest.ForeColor = System.Drawing.SystemColors.WindowText;
            this.textBoxRequest.Location = new System.Drawing.Point(4, 19);
            this.textBoxRequest.Multiline = true;
            this.textBoxRequest.Name = "textBoxRequest";
            this.textBoxRequest.Size = new System.Drawing.Size(480, 159);
            this.textBoxRequest.TabIndex = 0;
            this.textBoxRequest.KeyDown += new System.Windows.Forms.KeyEventHandler(this.textBoxRequest_KeyDown);
            // 
            // groupBox1
            // 
            this.groupBox1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.groupBox1.Controls.Add(this.label10);
            this.groupBox1.Controls.Add(this.labelDuration);
            this.groupBox1.Controls.Add(this.labelBinary);
            this.groupBox1.Controls.Add(this.labelZipped);
            this.groupBox1.Controls.Add(this.label7);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.label8);
            this.groupBox1.Controls.Add(this.labelTotalTime);
            this.groupBox1.Controls.Add(this.labelResponseSize);
            this.groupBox1.Controls.Add(this.labelRequestSize);
            this.groupBox1.Controls.Add(this.label9);
            this.groupBox1.Controls.Add(this.labelCommand);
            this.groupBox1.Controls.Add(this.label4);
            this.groupBox1.Controls.Add(this.labelTime);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Dock = System.Windows.Forms.DockStyle.Top;
            this.groupBox1.Location = new System.Drawing.Point(304, 0);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(488, 97);
            this.groupBox1.TabIndex = 4;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Details";
            // 
            // label10
            // 
            this.label10.BackColor = System.Drawing.Color.Transparent;
            this.label10.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label10.Location = new System.Drawing.Point(164, 70);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(86, 21);
            this.label10.TabIndex = 9;
            this.label10.Text = "Total time";
            // 
            // labelDuration
            // 
            this.labelDuration.BackColor = System.Drawing.Color.Transparent;
            this.labelDuration.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelDuration.Location = new System.Drawing.Point(66, 70);
            this.labelDuration.Name = "labelDuration";
            this.labelDuration.Size = new System.Drawing.Size(110, 21);
            this.labelDuration.TabIndex = 11;
            this.labelDuration.Text = "00:00:00";
            // 
            // labelBinary
            // 
            this.labelBinary.BackColor = System.Drawing.Color.Transparent;
            this.labelBinary.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelBinary.Location = new System.Drawing.Point(361, 49);
            this.labelBinary.Name = "labelBinary";
            this.labelBinary.Size = new System.Drawing.Size(68, 21);
            this.labelBinary.TabIndex = 14;
            this.labelBinary.Text = "True";
            // 
            // labelZipped
            // 
            this.labelZipped.BackColor = System.Drawing.Color.Transparent;
            this.labelZipped.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelZipped.Location = new System.Drawing.Point(361, 28);
            this.labelZipped.Name = "labelZipped";
            this.labelZipped.Size = new System.Drawing.Size(68, 21);
            this.labelZipped.TabIndex = 13;
            this.labelZipped.Text = "True";
            // 
            // label7
            // 
            this.label7.BackColor = System.Drawing.Color.Transparent;
            this.label7.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label7.Location = new System.Drawing.Point(312, 49);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(65, 21);
            this.label7.TabIndex = 6;
            this.label7.Text = "Binary";
            // 
            // label6
            // 
            this.label6.BackColor = System.Drawing.Color.Transparent;
            this.label6.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label6.Location = new System.Drawing.Point(312, 28);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(65, 21);
            this.label6.TabIndex = 5;
            this.label6.Text = "Zipped";
            // 
            // label8
            // 
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label8.Location = new System.Drawing.Point(164, 28);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(86, 21);
            this.label8.TabIndex = 7;
            this.label8.Text = "Request size";
            // 
            // labelTotalTime
            // 
            this.labelTotalTime.BackColor = System.Drawing.Color.Transparent;
            this.labelTotalTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTotalTime.Location = new System.Drawing.Point(256, 70);
            this.labelTotalTime.Name = "labelTotalTime";
            this.labelTotalTime.Size = new System.Drawing.Size(68, 21);
            this.labelTotalTime.TabIndex = 17;
            this.labelTotalTime.Text = "N/A";
            // 
            // labelResponseSize
            // 
            this.labelResponseSize.BackColor = System.Drawing.Color.Transparent;
            this.labelResponseSize.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelResponseSize.Location = new System.Drawing.Point(256, 49);
            this.labelResponseSize.Name = "labelResponseSize";
            this.labelResponseSize.Size = new System.Drawing.Size(68, 21);
            this.labelResponseSize.TabIndex = 16;
            this.labelResponseSize.Text = "0";
            // 
            // labelRequestSize
            // 
            this.labelRequestSize.BackColor = System.Drawing.Color.Transparent;
            this.labelRequestSize.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelRequestSize.Location = new System.Drawing.Point(256, 28);
            this.labelRequestSize.Name = "labelRequestSize";
            this.labelRequestSize.Size = new System.Drawing.Size(68, 21);
            this.labelRequestSize.TabIndex = 15;
            this.labelRequestSize.Text = "0";
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.Color.Transparent;
            this.label9.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label9.Location = new System.Drawing.Point(164, 49);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(86, 21);
            this.label9.TabIndex = 8;
            this.label9.Text = "Response size";
            // 
            // labelCommand
            // 
            this.labelCommand.BackColor = System.Drawing.Color.Transparent;
            this.labelCommand.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelCommand.Location = new System.Drawing.Point(66, 28);
            this.labelCommand.Name = "labelCommand";
            this.labelCommand.Size = new System.Drawing.Size(110, 21);
            this.labelCommand.TabIndex = 10;
            this.labelCommand.Text = "SomeCommand";
            // 
            // label4
            // 
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label4.Location = new System.Drawing.Point(9, 70);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(65, 21);
            this.label4.TabIndex = 3;
            this.label4.Text = "Duration";
            // 
            // labelTime
            // 
            this.labelTime.BackColor = System.Drawing.Color.Transparent;
            this.labelTime.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.labelTime.Location = new System.Drawing.Point(66, 49);
            this.labelTime.Name = "labelTime";
            this.labelTime.Size = new System.Drawing.Size(110, 21);
            this.labelTime.TabIndex = 2;
            this.labelTime.Text = "00:00:00";
            // 
            // label3
            // 
            this.label3.BackColor = System.Drawing.Color.Transparent;
            this.label3.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label3.Location = new System.Drawing.Point(9, 28);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(65, 21);
            this.label3.TabIndex = 1;
            this.label3.Text = "Command";
            // 
            // label2
            // 
            this.label2.BackColor = System.Drawing.Color.Transparent;
            this.label2.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(85)))), ((int)(((byte)(85)))), ((int)(((byte)(85)))));
            this.label2.Location = new System.Drawing.Point(9, 49);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(65, 21);
            this.label2.TabIndex = 0;
            this.label2.Text = "Time";
            // 
            // splitter1
            // 
            this.splitter1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.splitter1.Location = new System.Drawing.Point(296, 0);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(8, 531);
            this.splitter1.TabIndex = 2;
            this.splitter1.TabStop = false;
            // 
            // listViewCommands
            // 
            this.listViewCommands.AllowColumnToggling = false;
            this.listViewCommands.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewCommands.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listViewCommands.CheckChangeOnDoubleClick = true;
            this.listViewCommands.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewCommands.CheckedDataObjects")));
            this.listViewCommands.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderTime,
            this.columnHeaderCommand,
            this.columnHeaderDuration,
            this.columnHeaderRequestLength,
            this.columnHeaderResponseLength,
            this.columnHeaderBin,
            this.columnHeaderZipped});
            this.listViewCommands.ConfigName = "";
            this.listViewCommands.ContextMenu = this.contextMenuCommandList;
            this.listViewCommands.DataList = null;
            this.listViewCommands.DefaultSortedColumnIndex = 0;
            this.listViewCommands.Dock = System.Windows.Forms.DockStyle.Left;
            this.listViewCommands.EnableSearch = false;
            this.listViewCommands.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewCommands.ForeColor = System.Drawing.Color.Black;
            this.listViewCommands.FullRowSelect = true;
            this.listViewCommands.GridLines = true;
            this.listViewCommands.ListViewFormat = null;
            this.listViewCommands.Location = new System.Drawing.Point(0, 0);
            this.listViewCommands.Name = "listViewCommands";
            this.listViewCommands.SelectedDataObject = null;
            this.listViewCommands.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewCommands.SelectedDataObjects")));
            this.listViewCommands.Size = new System.Drawing.Size(296, 531);
            this.listViewCommands.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewCommands.StatusMessageHandler = null;
            this.listViewCommands.TabIndex = 0;
            this.listViewCommands.UseColoredList = false;
            this.listViewCommands.UseCompatibleStateImageBehavior = false;
            this.listViewCommands.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderTime
            // 
            this.columnHeaderTime.Text = "Time";
            this.columnHeaderTime.Width = 80;
            // 
            // columnHeaderCommand
            // 
            this.columnHeaderCommand.Text = "Command";
            this.columnHeaderCommand.Width = 132;
            // 
            // columnHeaderDuration
            // 
            this.columnHeaderDuration.Text = "Duration";
            this.columnHeaderDuration.Width = 80;
            // 
            // columnHeaderRequestLength
            // 
            this.columnHeaderRequestLength.Text = "Request Length";
            // 
            // columnHeaderResponseLength
            // 
            this.columnHeaderResponseLength.Text = "Response Length";
            // 
            // columnHeaderBin
            // 
            this.columnHeaderBin.Text = "Binary";
            // 
            // columnHeaderZipped
            // 
            this.columnHeaderZipped.Text = "Zipped";
            // 
            // tabPageDM
            // 
            this.tabPageDM.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(242)))), ((int)(((byte)(248)))), ((int)(((byte)(253)))));
            this.tabPageDM.Controls.Add(this.listViewDataManagers);
            this.tabPageDM.Location = new System.Drawing.Point(4, 25);
            this.tabPageDM.Name = "tabPageDM";
            this.tabPageDM.Size = new System.Drawing.Size(792, 531);
            this.tabPageDM.TabIndex = 2;
            this.tabPageDM.Text = "DataManagers";
            // 
            // listViewDataManagers
            // 
            this.listViewDataManagers.AllowColumnToggling = false;
            this.listViewDataManagers.AltColor1 = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(255)))));
            this.listViewDataManagers.AltColor2 = System.Drawing.Color.FromArgb(((int)(((byte)(240)))), ((int)(((byte)(240)))), ((int)(((byte)(255)))));
            this.listViewDataManagers.CheckChangeOnDoubleClick = true;
            this.listViewDataManagers.CheckedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewDataManagers.CheckedDataObjects")));
            this.listViewDataManagers.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.columnHeaderName,
            this.columnHeaderCachedObjects,
            this.columnHeaderCacheTimeout,
            this.columnHeaderBinary});
            this.listViewDataManagers.ConfigName = "";
            this.listViewDataManagers.ContextMenu = this.contextMenuDataManagerList;
            this.listViewDataManagers.DataList = null;
            this.listViewDataManagers.DefaultSortedColumnIndex = 0;
            this.listViewDataManagers.Dock = System.Windows.Forms.DockStyle.Fill;
            this.listViewDataManagers.EnableSearch = false;
            this.listViewDataManagers.Font = new System.Drawing.Font("Verdana", 7F);
            this.listViewDataManagers.ForeColor = System.Drawing.Color.Black;
            this.listViewDataManagers.FullRowSelect = true;
            this.listViewDataManagers.GridLines = true;
            this.listViewDataManagers.ListViewFormat = null;
            this.listViewDataManagers.Location = new System.Drawing.Point(0, 0);
            this.listViewDataManagers.Name = "listViewDataManagers";
            this.listViewDataManagers.SelectedDataObject = null;
            this.listViewDataManagers.SelectedDataObjects = ((System.Collections.ArrayList)(resources.GetObject("listViewDataManagers.SelectedDataObjects")));
            this.listViewDataManagers.Size = new System.Drawing.Size(792, 531);
            this.listViewDataManagers.Sorting = System.Windows.Forms.SortOrder.Ascending;
            this.listViewDataManagers.StatusMessageHandler = null;
            this.listViewDataManagers.TabIndex = 0;
            this.listViewDataManagers.UseColoredList = false;
            this.listViewDataManagers.UseCompatibleStateImageBehavior = false;
            this.listViewDataManagers.View = System.Windows.Forms.View.Details;
            // 
            // columnHeaderName
            // 
            this.columnHeaderName.Text = "Name";
            this.columnHeaderName.Width = 180;
            // 
            // columnHeaderCachedObjects
            // 
            this.columnHeaderCachedObjects.Text = "Cached objects";
            this.columnHeaderCachedObjects.Width = 119;
            // 
            // columnHeaderCacheTimeout
            // 
            this.columnHeaderCacheTimeout.Text = "Cache timeout";
            this.columnHeaderCacheTimeout.Width = 102;
            // 
            // columnHeaderBinary
            // 
            this.columnHeaderBinary.Text = "Binary";
            // 
            // menuItemForceBinary
            // 
            this.menuItemForceBinary.Index = 2;
            this.menuItemForceBinary.Text = "Force &binary";
            this.menuItemForceBinary.Click += new System.EventHandler(this.menuItemForceBinary_Click);
            // 
            // menuItemForceXml
            // 
            this.menuItemForceXml.Index = 3;
            this.menuItemForceXml.Text = "Force &xml";
            this.menuItemForceXml.Click += new System.EventHandler(this.menuItemForceXml_Click);
            // 
            // ctrlDebug
            // 
            this.BackColor = System.Drawing.Color.White;
            this.Controls.Add(this.tabControlMain);
            this.Name = "ctrlDebug";
            this.Size = new System.Drawing.Size(800, 560);
            this.tabControlMain.ResumeLayout(false);
            this.tabPageLog.ResumeLayout(false);
            this.panelLogHolder.ResumeLayout(false);
            this.panelLogOptions.ResumeLayout(false);
            this.tabPageServerCommunication.ResumeLayout(false);
            this.groupBoxPanel1.ResumeLayout(false);
            this.groupBoxResponse.ResumeLayout(false);
            this.groupBoxResponse.PerformLayout();
            this.groupBoxRequest.ResumeLayout(false);
            this.groupBoxRequest.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.tabPageDM.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion

        private PrireRel.Controls.TabControl tabControlMain;
        private System.Windows.Forms.TabPage tabPageLog;
        internal PrireRel.Controls.RichTextBox richTextBoxLog;
		private System.Windows.Forms.TabPage tabPageDM;
        private PrireRel.Controls.GroupBox groupBoxRequest;
        private PrireRel.Controls.GroupBox groupBoxResponse;
		private System.Windows.Forms.Splitter splitter1;
        private System.Windows.Forms.ColumnHeader columnHeaderCommand;
        private System.Windows.Forms.ColumnHeader columnHeaderTime;
        private System.Windows.Forms.Panel groupBoxPanel1;
        internal PrireRel.Controls.ListView listViewCommands;
        private System.Windows.Forms.ContextMenu contextMenuCommandList;
        internal System.Windows.Forms.TextBox textBoxRequest;
        internal System.Windows.Forms.TextBox textBoxResponse;
        private System.Windows.Forms.ColumnHeader columnHeaderName;
        private System.Windows.Forms.ColumnHeader columnHeaderCachedObjects;
        private System.Windows.Forms.ColumnHeader columnHeaderCacheTimeout;
        private System.Windows.Forms.ContextMenu contextMenuDataManagerList;
        private System.Windows.Forms.ContextMenu contextMenuLog;
        private System.Windows.Forms.MenuItem menuItemClearLogWinow;
        internal PrireRel.Controls.ListView listViewDataManagers;
        internal System.Windows.Forms.MenuItem menuItemClearDataManagerCache;
        internal System.Windows.Forms.MenuItem menuItemClearCommandList;
        internal System.Windows.Forms.MenuItem menuItemRefreshDataManagerList;
        private System.Windows.Forms.ColumnHeader columnHeaderBinary;
        private System.Windows.Forms.TabPage tabPageServerCommunication;
        private System.Windows.Forms.ColumnHeader columnHeaderDuration;
        private PrireRel.Controls.Panel panelLogOptions;
        private PrireRel.Controls.ComboBox comboBoxFilter;
        private PrireRel.Controls.Label label1;
        private WELDAZO.Controls.Panel panelLogHolder;
        private System.Windows.Forms.MenuItem menuItem1;
        private System.Windows.Forms.ColumnHeader columnHeaderZipped;
        private System.Windows.Forms.ColumnHeader columnHeaderBin;
        private System.Windows.Forms.ColumnHeader columnHeaderRequestLength;
        private System.Windows.Forms.ColumnHeader columnHeaderResponseLength;
        private PrireRel.Controls.GroupBox groupBox1;
        private PrireRel.Controls.Label label8;
        private PrireRel.Controls.Label label7;
        private PrireRel.Controls.Label label6;
        private PrireRel.Controls.Label label4;
        private PrireRel.Controls.Label labelTime;
        private PrireRel.Controls.Label label3;
        private PrireRel.Controls.Label label2;
        private PrireRel.Controls.Label labelTotalTime;
        private PrireRel.Controls.Label labelResponseSize;
        private PrireRel.Controls.Label labelRequestSize;
        private PrireRel.Controls.Label labelBinary;
        private PrireRel.Controls.Label labelZipped;
        private PrireRel.Controls.Label labelDuration;
        private PrireRel.Controls.Label labelCommand;
        private PrireRel.Controls.Label label10;
        private System.Windows.Forms.MenuItem menuItemForceBinary;
        private System.Windows.Forms.MenuItem menuItemForceXml;
        private PrireRel.Controls.Label label9;
    }
}
